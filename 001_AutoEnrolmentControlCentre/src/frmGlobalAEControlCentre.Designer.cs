namespace AutoEnrolmentControlCentre
{
    partial class frmGlobalAEControlCentre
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
            this.pnlHeader = new System.Windows.Forms.Panel();
            this.lblUser = new System.Windows.Forms.Label();
            this.lblTitle = new System.Windows.Forms.Label();
            this.tabControl = new System.Windows.Forms.TabControl();
            this.tabPreStaging = new System.Windows.Forms.TabPage();
            this.dgvPreStaging = new System.Windows.Forms.DataGridView();
            this.pnlPreStagingButtons = new System.Windows.Forms.Panel();
            this.btnRefreshPreStaging = new System.Windows.Forms.Button();
            this.btnCompanyLetters = new System.Windows.Forms.Button();
            this.btnStagingChecklist = new System.Windows.Forms.Button();
            this.tabPostStaging = new System.Windows.Forms.TabPage();
            this.dgvPostStaging = new System.Windows.Forms.DataGridView();
            this.pnlPostStagingButtons = new System.Windows.Forms.Panel();
            this.btnCompanyLettersPostStaging = new System.Windows.Forms.Button();
            this.btnRefreshPostStaging = new System.Windows.Forms.Button();
            this.tabLetters = new System.Windows.Forms.TabPage();
            this.dgvLetters = new System.Windows.Forms.DataGridView();
            this.ucLoadPanel = new AutoEnrolmentControlCentre.LoadPanel();
            this.pnlLetterButtons = new System.Windows.Forms.Panel();
            this.lblLettersCount = new System.Windows.Forms.Label();
            this.btnDefaultLetters = new System.Windows.Forms.Button();
            this.btnEmailEmployees = new System.Windows.Forms.Button();
            this.btnEmailCompanyContacts = new System.Windows.Forms.Button();
            this.btnPrintLetters = new System.Windows.Forms.Button();
            this.btnViewLetters = new System.Windows.Forms.Button();
            this.btnRefreshLetters = new System.Windows.Forms.Button();
            this.pnlFooter = new System.Windows.Forms.Panel();
            this.btnClose = new System.Windows.Forms.Button();
            this.pnlHeader.SuspendLayout();
            this.tabControl.SuspendLayout();
            this.tabPreStaging.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgvPreStaging)).BeginInit();
            this.pnlPreStagingButtons.SuspendLayout();
            this.tabPostStaging.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgvPostStaging)).BeginInit();
            this.pnlPostStagingButtons.SuspendLayout();
            this.tabLetters.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgvLetters)).BeginInit();
            this.pnlLetterButtons.SuspendLayout();
            this.pnlFooter.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.pnlHeader.Controls.Add(this.lblUser);
            this.pnlHeader.Controls.Add(this.lblTitle);
            this.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlHeader.Location = new System.Drawing.Point(0, 0);
            this.pnlHeader.Name = "pnlHeader";
            this.pnlHeader.Size = new System.Drawing.Size(1084, 60);
            this.pnlHeader.TabIndex = 0;
            // 
            // lblUser
            // 
            this.lblUser.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblUser.Font = new System.Drawing.Font("Segoe UI", 9.75F);
            this.lblUser.ForeColor = System.Drawing.Color.White;
            this.lblUser.Location = new System.Drawing.Point(784, 20);
            this.lblUser.Name = "lblUser";
            this.lblUser.Size = new System.Drawing.Size(288, 20);
            this.lblUser.TabIndex = 1;
            this.lblUser.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // lblTitle
            // 
            this.lblTitle.AutoSize = true;
            this.lblTitle.Font = new System.Drawing.Font("Segoe UI", 15.75F);
            this.lblTitle.ForeColor = System.Drawing.Color.White;
            this.lblTitle.Location = new System.Drawing.Point(12, 14);
            this.lblTitle.Name = "lblTitle";
            this.lblTitle.Size = new System.Drawing.Size(314, 30);
            this.lblTitle.TabIndex = 0;
            this.lblTitle.Text = "Auto Enrolment Control Centre";
            // 
            // tabControl
            // 
            this.tabControl.Controls.Add(this.tabPreStaging);
            this.tabControl.Controls.Add(this.tabPostStaging);
            this.tabControl.Controls.Add(this.tabLetters);
            this.tabControl.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabControl.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.tabControl.Location = new System.Drawing.Point(0, 60);
            this.tabControl.Name = "tabControl";
            this.tabControl.SelectedIndex = 0;
            this.tabControl.Size = new System.Drawing.Size(1084, 553);
            this.tabControl.TabIndex = 1;
            this.tabControl.SelectedIndexChanged += new System.EventHandler(this.tabControl_SelectedIndexChanged);
            // 
            // tabPreStaging
            // 
            this.tabPreStaging.Controls.Add(this.dgvPreStaging);
            this.tabPreStaging.Controls.Add(this.pnlPreStagingButtons);
            this.tabPreStaging.Location = new System.Drawing.Point(4, 24);
            this.tabPreStaging.Name = "tabPreStaging";
            this.tabPreStaging.Padding = new System.Windows.Forms.Padding(3);
            this.tabPreStaging.Size = new System.Drawing.Size(1076, 525);
            this.tabPreStaging.TabIndex = 0;
            this.tabPreStaging.Text = "Pre-Staging";
            this.tabPreStaging.UseVisualStyleBackColor = true;
            // 
            // dgvPreStaging
            // 
            this.dgvPreStaging.AllowUserToAddRows = false;
            this.dgvPreStaging.AllowUserToDeleteRows = false;
            this.dgvPreStaging.BackgroundColor = System.Drawing.Color.White;
            this.dgvPreStaging.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvPreStaging.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dgvPreStaging.Location = new System.Drawing.Point(3, 3);
            this.dgvPreStaging.MultiSelect = false;
            this.dgvPreStaging.Name = "dgvPreStaging";
            this.dgvPreStaging.ReadOnly = true;
            this.dgvPreStaging.RowHeadersVisible = false;
            this.dgvPreStaging.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvPreStaging.Size = new System.Drawing.Size(1070, 475);
            this.dgvPreStaging.TabIndex = 0;
            this.dgvPreStaging.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgvPreStaging_CellDoubleClick);
            // 
            // pnlPreStagingButtons
            // 
            this.pnlPreStagingButtons.Controls.Add(this.btnRefreshPreStaging);
            this.pnlPreStagingButtons.Controls.Add(this.btnCompanyLetters);
            this.pnlPreStagingButtons.Controls.Add(this.btnStagingChecklist);
            this.pnlPreStagingButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.pnlPreStagingButtons.Location = new System.Drawing.Point(3, 478);
            this.pnlPreStagingButtons.Name = "pnlPreStagingButtons";
            this.pnlPreStagingButtons.Size = new System.Drawing.Size(1070, 44);
            this.pnlPreStagingButtons.TabIndex = 1;
            // 
            // btnRefreshPreStaging
            // 
            this.btnRefreshPreStaging.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnRefreshPreStaging.Location = new System.Drawing.Point(962, 8);
            this.btnRefreshPreStaging.Name = "btnRefreshPreStaging";
            this.btnRefreshPreStaging.Size = new System.Drawing.Size(100, 28);
            this.btnRefreshPreStaging.TabIndex = 2;
            this.btnRefreshPreStaging.Text = "Refresh";
            this.btnRefreshPreStaging.UseVisualStyleBackColor = true;
            this.btnRefreshPreStaging.Click += new System.EventHandler(this.btnRefreshPreStaging_Click);
            // 
            // btnCompanyLetters
            // 
            this.btnCompanyLetters.Location = new System.Drawing.Point(164, 8);
            this.btnCompanyLetters.Name = "btnCompanyLetters";
            this.btnCompanyLetters.Size = new System.Drawing.Size(150, 28);
            this.btnCompanyLetters.TabIndex = 1;
            this.btnCompanyLetters.Text = "Company Letters";
            this.btnCompanyLetters.UseVisualStyleBackColor = true;
            this.btnCompanyLetters.Click += new System.EventHandler(this.btnCompanyLetters_Click);
            // 
            // btnStagingChecklist
            // 
            this.btnStagingChecklist.Location = new System.Drawing.Point(8, 8);
            this.btnStagingChecklist.Name = "btnStagingChecklist";
            this.btnStagingChecklist.Size = new System.Drawing.Size(150, 28);
            this.btnStagingChecklist.TabIndex = 0;
            this.btnStagingChecklist.Text = "Staging Checklist";
            this.btnStagingChecklist.UseVisualStyleBackColor = true;
            this.btnStagingChecklist.Click += new System.EventHandler(this.btnStagingChecklist_Click);
            // 
            // tabPostStaging
            // 
            this.tabPostStaging.Controls.Add(this.dgvPostStaging);
            this.tabPostStaging.Controls.Add(this.pnlPostStagingButtons);
            this.tabPostStaging.Location = new System.Drawing.Point(4, 24);
            this.tabPostStaging.Name = "tabPostStaging";
            this.tabPostStaging.Padding = new System.Windows.Forms.Padding(3);
            this.tabPostStaging.Size = new System.Drawing.Size(1076, 525);
            this.tabPostStaging.TabIndex = 1;
            this.tabPostStaging.Text = "Post-Staging";
            this.tabPostStaging.UseVisualStyleBackColor = true;
            // 
            // dgvPostStaging
            // 
            this.dgvPostStaging.AllowUserToAddRows = false;
            this.dgvPostStaging.AllowUserToDeleteRows = false;
            this.dgvPostStaging.BackgroundColor = System.Drawing.Color.White;
            this.dgvPostStaging.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvPostStaging.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dgvPostStaging.Location = new System.Drawing.Point(3, 3);
            this.dgvPostStaging.MultiSelect = false;
            this.dgvPostStaging.Name = "dgvPostStaging";
            this.dgvPostStaging.ReadOnly = true;
            this.dgvPostStaging.RowHeadersVisible = false;
            this.dgvPostStaging.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvPostStaging.Size = new System.Drawing.Size(1070, 475);
            this.dgvPostStaging.TabIndex = 0;
            // 
            // pnlPostStagingButtons
            // 
            this.pnlPostStagingButtons.Controls.Add(this.btnCompanyLettersPostStaging);
            this.pnlPostStagingButtons.Controls.Add(this.btnRefreshPostStaging);
            this.pnlPostStagingButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.pnlPostStagingButtons.Location = new System.Drawing.Point(3, 478);
            this.pnlPostStagingButtons.Name = "pnlPostStagingButtons";
            this.pnlPostStagingButtons.Size = new System.Drawing.Size(1070, 44);
            this.pnlPostStagingButtons.TabIndex = 1;
            // 
            // btnCompanyLettersPostStaging
            // 
            this.btnCompanyLettersPostStaging.Location = new System.Drawing.Point(8, 8);
            this.btnCompanyLettersPostStaging.Name = "btnCompanyLettersPostStaging";
            this.btnCompanyLettersPostStaging.Size = new System.Drawing.Size(150, 28);
            this.btnCompanyLettersPostStaging.TabIndex = 0;
            this.btnCompanyLettersPostStaging.Text = "Company Letters";
            this.btnCompanyLettersPostStaging.UseVisualStyleBackColor = true;
            this.btnCompanyLettersPostStaging.Click += new System.EventHandler(this.btnCompanyLetters_Click);
            // 
            // btnRefreshPostStaging
            // 
            this.btnRefreshPostStaging.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnRefreshPostStaging.Location = new System.Drawing.Point(962, 8);
            this.btnRefreshPostStaging.Name = "btnRefreshPostStaging";
            this.btnRefreshPostStaging.Size = new System.Drawing.Size(100, 28);
            this.btnRefreshPostStaging.TabIndex = 1;
            this.btnRefreshPostStaging.Text = "Refresh";
            this.btnRefreshPostStaging.UseVisualStyleBackColor = true;
            this.btnRefreshPostStaging.Click += new System.EventHandler(this.btnRefreshPostStaging_Click);
            // 
            // tabLetters
            // 
            this.tabLetters.Controls.Add(this.dgvLetters);
            this.tabLetters.Controls.Add(this.ucLoadPanel);
            this.tabLetters.Controls.Add(this.pnlLetterButtons);
            this.tabLetters.Location = new System.Drawing.Point(4, 24);
            this.tabLetters.Name = "tabLetters";
            this.tabLetters.Padding = new System.Windows.Forms.Padding(3);
            this.tabLetters.Size = new System.Drawing.Size(1076, 525);
            this.tabLetters.TabIndex = 2;
            this.tabLetters.Text = "Letters Due";
            this.tabLetters.UseVisualStyleBackColor = true;
            // 
            // dgvLetters
            // 
            this.dgvLetters.AllowUserToAddRows = false;
            this.dgvLetters.AllowUserToDeleteRows = false;
            this.dgvLetters.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.dgvLetters.BackgroundColor = System.Drawing.Color.White;
            this.dgvLetters.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvLetters.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dgvLetters.Location = new System.Drawing.Point(3, 3);
            this.dgvLetters.Name = "dgvLetters";
            this.dgvLetters.ReadOnly = true;
            this.dgvLetters.RowHeadersVisible = false;
            this.dgvLetters.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvLetters.Size = new System.Drawing.Size(570, 475);
            this.dgvLetters.TabIndex = 0;
            // 
            // ucLoadPanel
            // 
            this.ucLoadPanel.Dock = System.Windows.Forms.DockStyle.Right;
            this.ucLoadPanel.Location = new System.Drawing.Point(573, 3);
            this.ucLoadPanel.Name = "ucLoadPanel";
            this.ucLoadPanel.Size = new System.Drawing.Size(500, 475);
            this.ucLoadPanel.TabIndex = 1;
            this.ucLoadPanel.Visible = false;
            // 
            // pnlLetterButtons
            // 
            this.pnlLetterButtons.Controls.Add(this.lblLettersCount);
            this.pnlLetterButtons.Controls.Add(this.btnDefaultLetters);
            this.pnlLetterButtons.Controls.Add(this.btnEmailEmployees);
            this.pnlLetterButtons.Controls.Add(this.btnEmailCompanyContacts);
            this.pnlLetterButtons.Controls.Add(this.btnPrintLetters);
            this.pnlLetterButtons.Controls.Add(this.btnViewLetters);
            this.pnlLetterButtons.Controls.Add(this.btnRefreshLetters);
            this.pnlLetterButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.pnlLetterButtons.Location = new System.Drawing.Point(3, 478);
            this.pnlLetterButtons.Name = "pnlLetterButtons";
            this.pnlLetterButtons.Size = new System.Drawing.Size(1070, 44);
            this.pnlLetterButtons.TabIndex = 2;
            // 
            // lblLettersCount
            // 
            this.lblLettersCount.Location = new System.Drawing.Point(790, 12);
            this.lblLettersCount.Name = "lblLettersCount";
            this.lblLettersCount.Size = new System.Drawing.Size(160, 20);
            this.lblLettersCount.TabIndex = 6;
            this.lblLettersCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // btnDefaultLetters
            // 
            this.btnDefaultLetters.Location = new System.Drawing.Point(634, 8);
            this.btnDefaultLetters.Name = "btnDefaultLetters";
            this.btnDefaultLetters.Size = new System.Drawing.Size(150, 28);
            this.btnDefaultLetters.TabIndex = 5;
            this.btnDefaultLetters.Text = "Default Letters";
            this.btnDefaultLetters.UseVisualStyleBackColor = true;
            this.btnDefaultLetters.Click += new System.EventHandler(this.btnDefaultLetters_Click);
            // 
            // btnEmailEmployees
            // 
            this.btnEmailEmployees.Location = new System.Drawing.Point(478, 8);
            this.btnEmailEmployees.Name = "btnEmailEmployees";
            this.btnEmailEmployees.Size = new System.Drawing.Size(150, 28);
            this.btnEmailEmployees.TabIndex = 4;
            this.btnEmailEmployees.Text = "Email Employees";
            this.btnEmailEmployees.UseVisualStyleBackColor = true;
            this.btnEmailEmployees.Click += new System.EventHandler(this.btnEmailEmployees_Click);
            // 
            // btnEmailCompanyContacts
            // 
            this.btnEmailCompanyContacts.Location = new System.Drawing.Point(272, 8);
            this.btnEmailCompanyContacts.Name = "btnEmailCompanyContacts";
            this.btnEmailCompanyContacts.Size = new System.Drawing.Size(200, 28);
            this.btnEmailCompanyContacts.TabIndex = 3;
            this.btnEmailCompanyContacts.Text = "Email Company Contacts";
            this.btnEmailCompanyContacts.UseVisualStyleBackColor = true;
            this.btnEmailCompanyContacts.Click += new System.EventHandler(this.btnEmailCompanyContacts_Click);
            // 
            // btnPrintLetters
            // 
            this.btnPrintLetters.Location = new System.Drawing.Point(140, 8);
            this.btnPrintLetters.Name = "btnPrintLetters";
            this.btnPrintLetters.Size = new System.Drawing.Size(126, 28);
            this.btnPrintLetters.TabIndex = 2;
            this.btnPrintLetters.Text = "Print";
            this.btnPrintLetters.UseVisualStyleBackColor = true;
            this.btnPrintLetters.Click += new System.EventHandler(this.btnPrintLetters_Click);
            // 
            // btnViewLetters
            // 
            this.btnViewLetters.Location = new System.Drawing.Point(8, 8);
            this.btnViewLetters.Name = "btnViewLetters";
            this.btnViewLetters.Size = new System.Drawing.Size(126, 28);
            this.btnViewLetters.TabIndex = 1;
            this.btnViewLetters.Text = "View";
            this.btnViewLetters.UseVisualStyleBackColor = true;
            this.btnViewLetters.Click += new System.EventHandler(this.btnViewLetters_Click);
            // 
            // btnRefreshLetters
            // 
            this.btnRefreshLetters.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnRefreshLetters.Location = new System.Drawing.Point(962, 8);
            this.btnRefreshLetters.Name = "btnRefreshLetters";
            this.btnRefreshLetters.Size = new System.Drawing.Size(100, 28);
            this.btnRefreshLetters.TabIndex = 0;
            this.btnRefreshLetters.Text = "Refresh";
            this.btnRefreshLetters.UseVisualStyleBackColor = true;
            this.btnRefreshLetters.Click += new System.EventHandler(this.btnRefreshLetters_Click);
            // 
            // pnlFooter
            // 
            this.pnlFooter.Controls.Add(this.btnClose);
            this.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.pnlFooter.Location = new System.Drawing.Point(0, 613);
            this.pnlFooter.Name = "pnlFooter";
            this.pnlFooter.Size = new System.Drawing.Size(1084, 48);
            this.pnlFooter.TabIndex = 2;
            // 
            // btnClose
            // 
            this.btnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnClose.Location = new System.Drawing.Point(972, 10);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(100, 28);
            this.btnClose.TabIndex = 0;
            this.btnClose.Text = "Close";
            this.btnClose.UseVisualStyleBackColor = true;
            this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
            // 
            // frmGlobalAEControlCentre
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(1084, 661);
            this.Controls.Add(this.tabControl);
            this.Controls.Add(this.pnlFooter);
            this.Controls.Add(this.pnlHeader);
            this.MinimumSize = new System.Drawing.Size(900, 500);
            this.Name = "frmGlobalAEControlCentre";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Auto Enrolment Control Centre";
            this.Load += new System.EventHandler(this.frmGlobalAEControlCentre_Load);
            this.Shown += new System.EventHandler(this.frmGlobalAEControlCentre_Shown);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.tabControl.ResumeLayout(false);
            this.tabPreStaging.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.dgvPreStaging)).EndInit();
            this.pnlPreStagingButtons.ResumeLayout(false);
            this.tabPostStaging.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.dgvPostStaging)).EndInit();
            this.pnlPostStagingButtons.ResumeLayout(false);
            this.tabLetters.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.dgvLetters)).EndInit();
            this.pnlLetterButtons.ResumeLayout(false);
            this.pnlFooter.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.Panel pnlHeader;
        private System.Windows.Forms.Label lblUser;
        private System.Windows.Forms.Label lblTitle;
        private System.Windows.Forms.TabControl tabControl;
        private System.Windows.Forms.TabPage tabPreStaging;
        private System.Windows.Forms.DataGridView dgvPreStaging;
        private System.Windows.Forms.Panel pnlPreStagingButtons;
        private System.Windows.Forms.Button btnRefreshPreStaging;
        private System.Windows.Forms.Button btnCompanyLetters;
        private System.Windows.Forms.Button btnStagingChecklist;
        private System.Windows.Forms.TabPage tabPostStaging;
        private System.Windows.Forms.DataGridView dgvPostStaging;
        private System.Windows.Forms.Panel pnlPostStagingButtons;
        private System.Windows.Forms.Button btnCompanyLettersPostStaging;
        private System.Windows.Forms.Button btnRefreshPostStaging;
        private System.Windows.Forms.TabPage tabLetters;
        private System.Windows.Forms.DataGridView dgvLetters;
        private LoadPanel ucLoadPanel;
        private System.Windows.Forms.Panel pnlLetterButtons;
        private System.Windows.Forms.Label lblLettersCount;
        private System.Windows.Forms.Button btnDefaultLetters;
        private System.Windows.Forms.Button btnEmailEmployees;
        private System.Windows.Forms.Button btnEmailCompanyContacts;
        private System.Windows.Forms.Button btnPrintLetters;
        private System.Windows.Forms.Button btnViewLetters;
        private System.Windows.Forms.Button btnRefreshLetters;
        private System.Windows.Forms.Panel pnlFooter;
        private System.Windows.Forms.Button btnClose;
    }
}
