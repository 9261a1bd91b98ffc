namespace AutoEnrolmentControlCentre
{
    partial class LoadPanel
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

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.pnlStatus = new System.Windows.Forms.Panel();
            this.lblMessage3 = new System.Windows.Forms.Label();
            this.lblMessage2 = new System.Windows.Forms.Label();
            this.lblMessage1 = new System.Windows.Forms.Label();
            this.pnlError = new System.Windows.Forms.Panel();
            this.btnViewErrors = new System.Windows.Forms.Button();
            this.lblErrorMessage = new System.Windows.Forms.Label();
            this.pnlInformation = new System.Windows.Forms.Panel();
            this.btnInformation = new System.Windows.Forms.Button();
            this.lblInformation = new System.Windows.Forms.Label();
            this.lblImage = new System.Windows.Forms.Label();
            this.pnlWarning = new System.Windows.Forms.Panel();
            this.btnWarning = new System.Windows.Forms.Button();
            this.lblWarning = new System.Windows.Forms.Label();
            this.pnlStatus.SuspendLayout();
            this.pnlError.SuspendLayout();
            this.pnlInformation.SuspendLayout();
            this.pnlWarning.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlStatus
            // 
            this.pnlStatus.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlStatus.Controls.Add(this.lblMessage3);
            this.pnlStatus.Controls.Add(this.lblMessage2);
            this.pnlStatus.Controls.Add(this.lblMessage1);
            this.pnlStatus.Location = new System.Drawing.Point(-10, 159);
            this.pnlStatus.Name = "pnlStatus";
            this.pnlStatus.Size = new System.Drawing.Size(520, 128);
            this.pnlStatus.TabIndex = 138;
            // 
            // lblMessage3
            // 
            this.lblMessage3.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblMessage3.BackColor = System.Drawing.Color.Transparent;
            this.lblMessage3.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.lblMessage3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.lblMessage3.Location = new System.Drawing.Point(3, 80);
            this.lblMessage3.Name = "lblMessage3";
            this.lblMessage3.Size = new System.Drawing.Size(514, 25);
            this.lblMessage3.TabIndex = 122;
            this.lblMessage3.Tag = "nostyle";
            this.lblMessage3.Text = "Results Status";
            this.lblMessage3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblMessage2
            // 
            this.lblMessage2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblMessage2.BackColor = System.Drawing.Color.Transparent;
            this.lblMessage2.Font = new System.Drawing.Font("Segoe UI", 14F);
            this.lblMessage2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.lblMessage2.Location = new System.Drawing.Point(3, 43);
            this.lblMessage2.Name = "lblMessage2";
            this.lblMessage2.Size = new System.Drawing.Size(511, 29);
            this.lblMessage2.TabIndex = 121;
            this.lblMessage2.Tag = "nostyle";
            this.lblMessage2.Text = "Results Status";
            this.lblMessage2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblMessage1
            // 
            this.lblMessage1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblMessage1.BackColor = System.Drawing.Color.Transparent;
            this.lblMessage1.Font = new System.Drawing.Font("Segoe UI", 17F);
            this.lblMessage1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(132)))), ((int)(((byte)(45)))), ((int)(((byte)(145)))));
            this.lblMessage1.Location = new System.Drawing.Point(3, 1);
            this.lblMessage1.Name = "lblMessage1";
            this.lblMessage1.Size = new System.Drawing.Size(514, 34);
            this.lblMessage1.TabIndex = 120;
            this.lblMessage1.Tag = "nostyle";
            this.lblMessage1.Text = "Results Status";
            this.lblMessage1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pnlError
            // 
            this.pnlError.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlError.Controls.Add(this.btnViewErrors);
            this.pnlError.Controls.Add(this.lblErrorMessage);
            this.pnlError.Location = new System.Drawing.Point(-9, 160);
            this.pnlError.Name = "pnlError";
            this.pnlError.Size = new System.Drawing.Size(517, 124);
            this.pnlError.TabIndex = 137;
            this.pnlError.Visible = false;
            // 
            // btnViewErrors
            // 
            this.btnViewErrors.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnViewErrors.BackColor = System.Drawing.Color.White;
            this.btnViewErrors.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnViewErrors.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White;
            this.btnViewErrors.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnViewErrors.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnViewErrors.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(238)))), ((int)(((byte)(17)))), ((int)(((byte)(17)))));
            this.btnViewErrors.Location = new System.Drawing.Point(171, 52);
            this.btnViewErrors.Name = "btnViewErrors";
            this.btnViewErrors.Size = new System.Drawing.Size(171, 42);
            this.btnViewErrors.TabIndex = 125;
            this.btnViewErrors.Text = "View Errors";
            this.btnViewErrors.UseVisualStyleBackColor = false;
            this.btnViewErrors.Click += new System.EventHandler(this.btnViewErrors_Click_1);
            // 
            // lblErrorMessage
            // 
            this.lblErrorMessage.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblErrorMessage.BackColor = System.Drawing.Color.Transparent;
            this.lblErrorMessage.Font = new System.Drawing.Font("Segoe UI", 17F);
            this.lblErrorMessage.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(238)))), ((int)(((byte)(17)))), ((int)(((byte)(17)))));
            this.lblErrorMessage.Location = new System.Drawing.Point(3, 5);
            this.lblErrorMessage.Name = "lblErrorMessage";
            this.lblErrorMessage.Size = new System.Drawing.Size(511, 40);
            this.lblErrorMessage.TabIndex = 123;
            this.lblErrorMessage.Tag = "nostyle";
            this.lblErrorMessage.Text = "Error Message";
            this.lblErrorMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pnlInformation
            // 
            this.pnlInformation.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlInformation.Controls.Add(this.btnInformation);
            this.pnlInformation.Controls.Add(this.lblInformation);
            this.pnlInformation.Location = new System.Drawing.Point(-10, 159);
            this.pnlInformation.Name = "pnlInformation";
            this.pnlInformation.Size = new System.Drawing.Size(520, 127);
            this.pnlInformation.TabIndex = 140;
            this.pnlInformation.Visible = false;
            // 
            // btnInformation
            // 
            this.btnInformation.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnInformation.BackColor = System.Drawing.Color.White;
            this.btnInformation.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnInformation.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnInformation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnInformation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnInformation.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnInformation.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnInformation.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.btnInformation.Location = new System.Drawing.Point(171, 52);
            this.btnInformation.Name = "btnInformation";
            this.btnInformation.Size = new System.Drawing.Size(174, 42);
            this.btnInformation.TabIndex = 125;
            this.btnInformation.Tag = "warningsubaction";
            this.btnInformation.Text = "View Information";
            this.btnInformation.UseVisualStyleBackColor = false;
            this.btnInformation.Click += new System.EventHandler(this.btnInformation_Click_1);
            // 
            // lblInformation
            // 
            this.lblInformation.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblInformation.BackColor = System.Drawing.Color.Transparent;
            this.lblInformation.Font = new System.Drawing.Font("Segoe UI", 17F);
            this.lblInformation.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(142)))), ((int)(((byte)(239)))));
            this.lblInformation.Location = new System.Drawing.Point(3, 5);
            this.lblInformation.Name = "lblInformation";
            this.lblInformation.Size = new System.Drawing.Size(514, 40);
            this.lblInformation.TabIndex = 123;
            this.lblInformation.Tag = "nostyle";
            this.lblInformation.Text = "Information Message";
            this.lblInformation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblImage
            // 
            this.lblImage.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblImage.Image = global::AutoEnrolmentControlCentre.Properties.Resources.AnimatedLoadingPurple_128x128;
            this.lblImage.ImageAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.lblImage.Location = new System.Drawing.Point(-10, 3);
            this.lblImage.Name = "lblImage";
            this.lblImage.Size = new System.Drawing.Size(520, 154);
            this.lblImage.TabIndex = 141;
            // 
            // pnlWarning
            // 
            this.pnlWarning.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlWarning.Controls.Add(this.btnWarning);
            this.pnlWarning.Controls.Add(this.lblWarning);
            this.pnlWarning.Location = new System.Drawing.Point(-10, 160);
            this.pnlWarning.Name = "pnlWarning";
            this.pnlWarning.Size = new System.Drawing.Size(519, 126);
            this.pnlWarning.TabIndex = 139;
            this.pnlWarning.Visible = false;
            // 
            // btnWarning
            // 
            this.btnWarning.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnWarning.BackColor = System.Drawing.Color.White;
            this.btnWarning.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btnWarning.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(153)))), ((int)(((byte)(0)))));
            this.btnWarning.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(153)))), ((int)(((byte)(0)))));
            this.btnWarning.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White;
            this.btnWarning.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnWarning.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.btnWarning.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(153)))), ((int)(((byte)(0)))));
            this.btnWarning.Location = new System.Drawing.Point(171, 52);
            this.btnWarning.Name = "btnWarning";
            this.btnWarning.Size = new System.Drawing.Size(171, 42);
            this.btnWarning.TabIndex = 125;
            this.btnWarning.Tag = "";
            this.btnWarning.Text = "View Warning";
            this.btnWarning.UseVisualStyleBackColor = false;
            this.btnWarning.Click += new System.EventHandler(this.btnWarning_Click_1);
            // 
            // lblWarning
            // 
            this.lblWarning.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblWarning.BackColor = System.Drawing.Color.Transparent;
            this.lblWarning.Font = new System.Drawing.Font("Segoe UI", 17F);
            this.lblWarning.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(153)))), ((int)(((byte)(0)))));
            this.lblWarning.Location = new System.Drawing.Point(3, 5);
            this.lblWarning.Name = "lblWarning";
            this.lblWarning.Size = new System.Drawing.Size(513, 40);
            this.lblWarning.TabIndex = 123;
            this.lblWarning.Tag = "nostyle";
            this.lblWarning.Text = "Warning Message";
            this.lblWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // LoadPanel
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.lblImage);
            this.Controls.Add(this.pnlWarning);
            this.Controls.Add(this.pnlStatus);
            this.Controls.Add(this.pnlError);
            this.Controls.Add(this.pnlInformation);
            this.Name = "LoadPanel";
            this.Size = new System.Drawing.Size(500, 290);
            this.Load += new System.EventHandler(this.LoadingPanel_Load);
            this.pnlStatus.ResumeLayout(false);
            this.pnlError.ResumeLayout(false);
            this.pnlInformation.ResumeLayout(false);
            this.pnlWarning.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.Panel pnlStatus;
        private System.Windows.Forms.Label lblMessage3;
        private System.Windows.Forms.Label lblMessage2;
        private System.Windows.Forms.Label lblMessage1;
        private System.Windows.Forms.Panel pnlError;
        private System.Windows.Forms.Button btnViewErrors;
        private System.Windows.Forms.Label lblErrorMessage;
        private System.Windows.Forms.Panel pnlInformation;
        private System.Windows.Forms.Button btnInformation;
        private System.Windows.Forms.Label lblInformation;
        private System.Windows.Forms.Label lblImage;
        private System.Windows.Forms.Panel pnlWarning;
        private System.Windows.Forms.Button btnWarning;
        private System.Windows.Forms.Label lblWarning;
    }
}
