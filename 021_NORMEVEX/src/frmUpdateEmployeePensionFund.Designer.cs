namespace NORMEVEX
{
    partial class frmUpdateEmployeePensionFund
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
            this.lblHeaderTitle = new System.Windows.Forms.Label();
            this.pnlFooter = new System.Windows.Forms.Panel();
            this.pnlHR = new System.Windows.Forms.Panel();
            this.btnMainAction = new System.Windows.Forms.Button();
            this.btnClose = new System.Windows.Forms.Button();
            this.pnlMain = new System.Windows.Forms.Panel();
            this.pnlNotification = new System.Windows.Forms.Panel();
            this.lblFirstElement = new System.Windows.Forms.Label();
            this.lnkNotificationClose = new System.Windows.Forms.LinkLabel();
            this.lnkNotificationDetails = new System.Windows.Forms.LinkLabel();
            this.lblNotificationDescription = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.pnlUpdateEmployeePensionFund = new System.Windows.Forms.Panel();
            this.txtEEPercentage = new System.Windows.Forms.TextBox();
            this.txtERPercentage = new System.Windows.Forms.TextBox();
            this.pnlHeader.SuspendLayout();
            this.pnlFooter.SuspendLayout();
            this.pnlMain.SuspendLayout();
            this.pnlNotification.SuspendLayout();
            this.pnlUpdateEmployeePensionFund.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.AutoSize = true;
            this.pnlHeader.BackColor = System.Drawing.Color.FromArgb(132, 45, 145);
            this.pnlHeader.Controls.Add(this.lblHeaderTitle);
            this.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlHeader.Location = new System.Drawing.Point(0, 0);
            this.pnlHeader.MinimumSize = new System.Drawing.Size(60, 70);
            this.pnlHeader.Name = "pnlHeader";
            this.pnlHeader.Size = new System.Drawing.Size(664, 70);
            this.pnlHeader.TabIndex = 96;
            // 
            // lblHeaderTitle
            // 
            this.lblHeaderTitle.AutoSize = true;
            this.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent;
            this.lblHeaderTitle.Font = new System.Drawing.Font("Segoe UI", 19F);
            this.lblHeaderTitle.ForeColor = System.Drawing.Color.White;
            this.lblHeaderTitle.Location = new System.Drawing.Point(21, 19);
            this.lblHeaderTitle.Name = "lblHeaderTitle";
            this.lblHeaderTitle.Size = new System.Drawing.Size(533, 36);
            this.lblHeaderTitle.TabIndex = 25;
            this.lblHeaderTitle.Tag = "headertitle";
            this.lblHeaderTitle.Text = "Update Employee Pension Fund Contribution";
            this.lblHeaderTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pnlFooter
            // 
            this.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke;
            this.pnlFooter.Controls.Add(this.pnlHR);
            this.pnlFooter.Controls.Add(this.btnMainAction);
            this.pnlFooter.Controls.Add(this.btnClose);
            this.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.pnlFooter.Location = new System.Drawing.Point(0, 353);
            this.pnlFooter.Name = "pnlFooter";
            this.pnlFooter.Size = new System.Drawing.Size(664, 80);
            this.pnlFooter.TabIndex = 97;
            // 
            // pnlHR
            // 
            this.pnlHR.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.pnlHR.BackColor = System.Drawing.Color.LightGray;
            this.pnlHR.Location = new System.Drawing.Point(-11, 2);
            this.pnlHR.Name = "pnlHR";
            this.pnlHR.Size = new System.Drawing.Size(696, 1);
            this.pnlHR.TabIndex = 13;
            this.pnlHR.Tag = "horizontalrule";
            // 
            // btnMainAction
            // 
            this.btnMainAction.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.btnMainAction.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            this.btnMainAction.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnMainAction.Enabled = false;
            this.btnMainAction.FlatAppearance.BorderSize = 0;
            this.btnMainAction.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnMainAction.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnMainAction.ForeColor = System.Drawing.Color.White;
            this.btnMainAction.Location = new System.Drawing.Point(326, 26);
            this.btnMainAction.Name = "btnMainAction";
            this.btnMainAction.Size = new System.Drawing.Size(158, 42);
            this.btnMainAction.TabIndex = 11;
            this.btnMainAction.Tag = "MainAction";
            this.btnMainAction.Text = "Save";
            this.btnMainAction.UseVisualStyleBackColor = false;
            this.btnMainAction.Click += new System.EventHandler(this.btnMainAction_Click);
            // 
            // btnClose
            // 
            this.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.btnClose.BackColor = System.Drawing.Color.White;
            this.btnClose.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(132, 45, 145);
            this.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnClose.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnClose.ForeColor = System.Drawing.Color.FromArgb(132, 45, 145);
            this.btnClose.Location = new System.Drawing.Point(494, 26);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(158, 42);
            this.btnClose.TabIndex = 7;
            this.btnClose.Tag = "CancelAction";
            this.btnClose.Text = "Cancel";
            this.btnClose.UseVisualStyleBackColor = false;
            this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
            // 
            // pnlMain
            // 
            this.pnlMain.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlMain.Controls.Add(this.pnlNotification);
            this.pnlMain.Controls.Add(this.label2);
            this.pnlMain.Controls.Add(this.label1);
            this.pnlMain.Controls.Add(this.pnlUpdateEmployeePensionFund);
            this.pnlMain.ForeColor = System.Drawing.Color.Gray;
            this.pnlMain.Location = new System.Drawing.Point(1, 69);
            this.pnlMain.Name = "pnlMain";
            this.pnlMain.Size = new System.Drawing.Size(663, 284);
            this.pnlMain.TabIndex = 6255;
            this.pnlMain.Paint += new System.Windows.Forms.PaintEventHandler(this.pnlMain_Paint);
            // 
            // pnlNotification
            // 
            this.pnlNotification.BackColor = System.Drawing.Color.DodgerBlue;
            this.pnlNotification.Controls.Add(this.lblFirstElement);
            this.pnlNotification.Controls.Add(this.lnkNotificationClose);
            this.pnlNotification.Controls.Add(this.lnkNotificationDetails);
            this.pnlNotification.Controls.Add(this.lblNotificationDescription);
            this.pnlNotification.Location = new System.Drawing.Point(-2, 0);
            this.pnlNotification.Name = "pnlNotification";
            this.pnlNotification.Size = new System.Drawing.Size(664, 42);
            this.pnlNotification.TabIndex = 6258;
            this.pnlNotification.Visible = false;
            // 
            // lblFirstElement
            // 
            this.lblFirstElement.AutoSize = true;
            this.lblFirstElement.Location = new System.Drawing.Point(2, 0);
            this.lblFirstElement.Name = "lblFirstElement";
            this.lblFirstElement.Size = new System.Drawing.Size(0, 13);
            this.lblFirstElement.TabIndex = 4;
            // 
            // lnkNotificationClose
            // 
            this.lnkNotificationClose.ActiveLinkColor = System.Drawing.Color.White;
            this.lnkNotificationClose.AutoSize = true;
            this.lnkNotificationClose.DisabledLinkColor = System.Drawing.Color.White;
            this.lnkNotificationClose.Font = new System.Drawing.Font("Segoe UI", 11F, System.Drawing.FontStyle.Bold);
            this.lnkNotificationClose.ForeColor = System.Drawing.Color.White;
            this.lnkNotificationClose.LinkColor = System.Drawing.Color.White;
            this.lnkNotificationClose.Location = new System.Drawing.Point(608, 12);
            this.lnkNotificationClose.Name = "lnkNotificationClose";
            this.lnkNotificationClose.Size = new System.Drawing.Size(46, 20);
            this.lnkNotificationClose.TabIndex = 3;
            this.lnkNotificationClose.TabStop = true;
            this.lnkNotificationClose.Text = "Close";
            // 
            // lnkNotificationDetails
            // 
            this.lnkNotificationDetails.ActiveLinkColor = System.Drawing.Color.White;
            this.lnkNotificationDetails.AutoSize = true;
            this.lnkNotificationDetails.DisabledLinkColor = System.Drawing.Color.White;
            this.lnkNotificationDetails.Font = new System.Drawing.Font("Segoe UI", 11F, System.Drawing.FontStyle.Bold);
            this.lnkNotificationDetails.ForeColor = System.Drawing.Color.White;
            this.lnkNotificationDetails.LinkColor = System.Drawing.Color.White;
            this.lnkNotificationDetails.Location = new System.Drawing.Point(319, 12);
            this.lnkNotificationDetails.Name = "lnkNotificationDetails";
            this.lnkNotificationDetails.Size = new System.Drawing.Size(89, 20);
            this.lnkNotificationDetails.TabIndex = 2;
            this.lnkNotificationDetails.TabStop = true;
            this.lnkNotificationDetails.Text = "View Errors";
            // 
            // lblNotificationDescription
            // 
            this.lblNotificationDescription.AutoSize = true;
            this.lblNotificationDescription.Font = new System.Drawing.Font("Segoe UI", 11F, System.Drawing.FontStyle.Bold);
            this.lblNotificationDescription.ForeColor = System.Drawing.Color.White;
            this.lblNotificationDescription.Location = new System.Drawing.Point(23, 12);
            this.lblNotificationDescription.Name = "lblNotificationDescription";
            this.lblNotificationDescription.Size = new System.Drawing.Size(190, 20);
            this.lblNotificationDescription.TabIndex = 1;
            this.lblNotificationDescription.Tag = "nostyle";
            this.lblNotificationDescription.Text = "lblNotificationDescription";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Segoe UI", 15F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.label2.Location = new System.Drawing.Point(186, 102);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(139, 28);
            this.label2.TabIndex = 6257;
            this.label2.Tag = "h3";
            this.label2.Text = "Employer Rate";
            this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Segoe UI", 15F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.label1.Location = new System.Drawing.Point(20, 102);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(142, 28);
            this.label1.TabIndex = 6256;
            this.label1.Tag = "h3";
            this.label1.Text = "Employee Rate";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // pnlUpdateEmployeePensionFund
            // 
            this.pnlUpdateEmployeePensionFund.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.pnlUpdateEmployeePensionFund.Controls.Add(this.txtEEPercentage);
            this.pnlUpdateEmployeePensionFund.Controls.Add(this.txtERPercentage);
            this.pnlUpdateEmployeePensionFund.ForeColor = System.Drawing.Color.Gray;
            this.pnlUpdateEmployeePensionFund.Location = new System.Drawing.Point(10, 133);
            this.pnlUpdateEmployeePensionFund.Name = "pnlUpdateEmployeePensionFund";
            this.pnlUpdateEmployeePensionFund.Size = new System.Drawing.Size(417, 71);
            this.pnlUpdateEmployeePensionFund.TabIndex = 6255;
            // 
            // txtEEPercentage
            // 
            this.txtEEPercentage.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.txtEEPercentage.Location = new System.Drawing.Point(17, 20);
            this.txtEEPercentage.MaxLength = 5;
            this.txtEEPercentage.Name = "txtEEPercentage";
            this.txtEEPercentage.Size = new System.Drawing.Size(137, 23);
            this.txtEEPercentage.TabIndex = 6246;
            this.txtEEPercentage.Text = "0.00";
            this.txtEEPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtEEPercentage.TextChanged += new System.EventHandler(this.txtEEPercentage_TextChanged);
            this.txtEEPercentage.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtEEPercentage_KeyPress);
            this.txtEEPercentage.Leave += new System.EventHandler(this.txtEEPercentage_Leave);
            // 
            // txtERPercentage
            // 
            this.txtERPercentage.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.txtERPercentage.Location = new System.Drawing.Point(182, 20);
            this.txtERPercentage.MaxLength = 5;
            this.txtERPercentage.Name = "txtERPercentage";
            this.txtERPercentage.Size = new System.Drawing.Size(134, 23);
            this.txtERPercentage.TabIndex = 6245;
            this.txtERPercentage.Text = "0.00";
            this.txtERPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtERPercentage.TextChanged += new System.EventHandler(this.txtERPercentage_TextChanged);
            this.txtERPercentage.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtERPercentage_KeyPress);
            this.txtERPercentage.Leave += new System.EventHandler(this.txtERPercentage_Leave);
            // 
            // frmUpdateEmployeePensionFund
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(664, 433);
            this.Controls.Add(this.pnlMain);
            this.Controls.Add(this.pnlFooter);
            this.Controls.Add(this.pnlHeader);
            this.Name = "frmUpdateEmployeePensionFund";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Update Employee Pension Fund Contribution";
            this.Load += new System.EventHandler(this.frmUpdateEmployeePensionFund_Load);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.pnlFooter.ResumeLayout(false);
            this.pnlMain.ResumeLayout(false);
            this.pnlMain.PerformLayout();
            this.pnlNotification.ResumeLayout(false);
            this.pnlNotification.PerformLayout();
            this.pnlUpdateEmployeePensionFund.ResumeLayout(false);
            this.pnlUpdateEmployeePensionFund.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Panel pnlHeader;
        private System.Windows.Forms.Label lblHeaderTitle;
        private System.Windows.Forms.Panel pnlFooter;
        private System.Windows.Forms.Panel pnlHR;
        private System.Windows.Forms.Button btnMainAction;
        private System.Windows.Forms.Button btnClose;
        private System.Windows.Forms.Panel pnlMain;
        internal System.Windows.Forms.Panel pnlNotification;
        internal System.Windows.Forms.Label lblFirstElement;
        internal System.Windows.Forms.LinkLabel lnkNotificationClose;
        internal System.Windows.Forms.LinkLabel lnkNotificationDetails;
        private System.Windows.Forms.Label lblNotificationDescription;
        internal System.Windows.Forms.Label label2;
        internal System.Windows.Forms.Label label1;
        private System.Windows.Forms.Panel pnlUpdateEmployeePensionFund;
        internal System.Windows.Forms.TextBox txtEEPercentage;
        internal System.Windows.Forms.TextBox txtERPercentage;
    }
}
