using System;
using System.Windows.Forms;

namespace SolviDex
{
    /// <summary>
    /// Asks the overwrite and clear questions of the remittance run: set mstrMessage and mstrHeader,
    /// call ShowDialog, then read enmMessageResponse. Each button stores its answer and closes the
    /// form; closing the window any other way leaves the answer No.
    /// </summary>
    public class frmYesToAll : Form
    {
        public string mstrMessage { get; set; }
        public string mstrHeader { get; set; }
        public clsReports.MessageResponse enmMessageResponse { get; set; }

        #region Controls
        private System.Windows.Forms.Label lblCaption;
        private System.Windows.Forms.Button btnYesToAll;
        private System.Windows.Forms.Button btnYes;
        private System.Windows.Forms.Button btnNo;
        private System.Windows.Forms.Button btnNoToAll;
        #endregion

        public frmYesToAll()
        {
            InitializeComponent();
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            lblCaption = new System.Windows.Forms.Label();
            btnYesToAll = new System.Windows.Forms.Button();
            btnYes = new System.Windows.Forms.Button();
            btnNo = new System.Windows.Forms.Button();
            btnNoToAll = new System.Windows.Forms.Button();
            SuspendLayout();
            //
            // lblCaption
            //
            lblCaption.Font = new System.Drawing.Font("Segoe UI", 9F);
            lblCaption.Location = new System.Drawing.Point(16, 16);
            lblCaption.Name = "lblCaption";
            lblCaption.Size = new System.Drawing.Size(360, 90);
            lblCaption.TabIndex = 0;
            //
            // btnYesToAll
            //
            btnYesToAll.Location = new System.Drawing.Point(16, 116);
            btnYesToAll.Name = "btnYesToAll";
            btnYesToAll.Size = new System.Drawing.Size(85, 33);
            btnYesToAll.TabIndex = 1;
            btnYesToAll.Text = "&Yes To All";
            btnYesToAll.Click += new System.EventHandler(btnYesToAll_Click);
            //
            // btnYes
            //
            btnYes.Location = new System.Drawing.Point(107, 116);
            btnYes.Name = "btnYes";
            btnYes.Size = new System.Drawing.Size(85, 33);
            btnYes.TabIndex = 2;
            btnYes.Text = "Y&es";
            btnYes.Click += new System.EventHandler(btnYes_Click);
            //
            // btnNo
            //
            btnNo.Location = new System.Drawing.Point(198, 116);
            btnNo.Name = "btnNo";
            btnNo.Size = new System.Drawing.Size(85, 33);
            btnNo.TabIndex = 3;
            btnNo.Text = "&No";
            btnNo.Click += new System.EventHandler(btnNo_Click);
            //
            // btnNoToAll
            //
            btnNoToAll.Location = new System.Drawing.Point(289, 116);
            btnNoToAll.Name = "btnNoToAll";
            btnNoToAll.Size = new System.Drawing.Size(85, 33);
            btnNoToAll.TabIndex = 4;
            btnNoToAll.Text = "N&o To All";
            btnNoToAll.Click += new System.EventHandler(btnNoToAll_Click);
            //
            // frmYesToAll
            //
            ClientSize = new System.Drawing.Size(392, 162);
            Controls.Add(lblCaption);
            Controls.Add(btnYesToAll);
            Controls.Add(btnYes);
            Controls.Add(btnNo);
            Controls.Add(btnNoToAll);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmYesToAll";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            Load += new System.EventHandler(frmYesToAll_Load);
            ResumeLayout(false);
        }

        #endregion

        private void frmYesToAll_Load(object sender, EventArgs e)
        {
            Text = mstrHeader;
            lblCaption.Text = mstrMessage;
        }

        private void btnYesToAll_Click(object sender, EventArgs e)
        {
            Answer(clsReports.MessageResponse.YesToAll);
        }

        private void btnYes_Click(object sender, EventArgs e)
        {
            Answer(clsReports.MessageResponse.Yes);
        }

        private void btnNo_Click(object sender, EventArgs e)
        {
            Answer(clsReports.MessageResponse.No);
        }

        private void btnNoToAll_Click(object sender, EventArgs e)
        {
            Answer(clsReports.MessageResponse.NoToAll);
        }

        private void Answer(clsReports.MessageResponse venmResponse)
        {
            enmMessageResponse = venmResponse;
            Close();
        }
    }
}
