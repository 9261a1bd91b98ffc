namespace AutoEnrolmentControlCentre
{
    partial class frmDeclarationOfCompliance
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
            this.lblTitle = new System.Windows.Forms.Label();
            this.lblDescription = new System.Windows.Forms.Label();
            this.dgvDeclarationOfCompliance = new System.Windows.Forms.DataGridView();
            this.btnClose = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.dgvDeclarationOfCompliance)).BeginInit();
            this.SuspendLayout();
            // 
            // lblTitle
            // 
            this.lblTitle.Font = new System.Drawing.Font("Segoe UI", 14.25F);
            this.lblTitle.Location = new System.Drawing.Point(12, 9);
            this.lblTitle.Name = "lblTitle";
            this.lblTitle.Size = new System.Drawing.Size(600, 25);
            this.lblTitle.TabIndex = 0;
            this.lblTitle.Text = "Declaration of Compliance";
            // 
            // lblDescription
            // 
            this.lblDescription.Location = new System.Drawing.Point(14, 40);
            this.lblDescription.Name = "lblDescription";
            this.lblDescription.Size = new System.Drawing.Size(860, 20);
            this.lblDescription.TabIndex = 1;
            this.lblDescription.Text = "The details each company gives The Pensions Regulator in its declaration of compliance.";
            // 
            // dgvDeclarationOfCompliance
            // 
            this.dgvDeclarationOfCompliance.AllowUserToAddRows = false;
            this.dgvDeclarationOfCompliance.AllowUserToDeleteRows = false;
            this.dgvDeclarationOfCompliance.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.dgvDeclarationOfCompliance.BackgroundColor = System.Drawing.Color.White;
            this.dgvDeclarationOfCompliance.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvDeclarationOfCompliance.Location = new System.Drawing.Point(12, 66);
            this.dgvDeclarationOfCompliance.MultiSelect = false;
            this.dgvDeclarationOfCompliance.Name = "dgvDeclarationOfCompliance";
            this.dgvDeclarationOfCompliance.ReadOnly = true;
            this.dgvDeclarationOfCompliance.RowHeadersVisible = false;
            this.dgvDeclarationOfCompliance.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvDeclarationOfCompliance.Size = new System.Drawing.Size(876, 360);
            this.dgvDeclarationOfCompliance.TabIndex = 0;
            // 
            // btnClose
            // 
            this.btnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnClose.Location = new System.Drawing.Point(800, 440);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(88, 28);
            this.btnClose.TabIndex = 2;
            this.btnClose.Text = "Close";
            this.btnClose.UseVisualStyleBackColor = true;
            this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
            // 
            // frmDeclarationOfCompliance
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(900, 480);
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Declaration of Compliance";
            this.Controls.Add(this.btnClose);
            this.Controls.Add(this.dgvDeclarationOfCompliance);
            this.Controls.Add(this.lblDescription);
            this.Controls.Add(this.lblTitle);
            this.Name = "frmDeclarationOfCompliance";
            this.Load += new System.EventHandler(this.frmDeclarationOfCompliance_Load);
            ((System.ComponentModel.ISupportInitialize)(this.dgvDeclarationOfCompliance)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Label lblTitle;
        private System.Windows.Forms.Label lblDescription;
        private System.Windows.Forms.DataGridView dgvDeclarationOfCompliance;
        private System.Windows.Forms.Button btnClose;
    }
}
