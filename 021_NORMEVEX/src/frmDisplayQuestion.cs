using System;
using System.Diagnostics;
using System.Windows.Forms;

namespace NORMEVEX
{
    /// <summary>
    /// A yes/no question in the suite's style. After ShowDialog, blnResult is true only when the
    /// user answered Yes; closing the window any other way leaves it false.
    /// </summary>
    public partial class frmDisplayQuestion : Form
    {
        private NORMEVEX.Message.clsMessage objMessage = new NORMEVEX.Message.clsMessage();

        public string strFormTitle { get; set; }

        public string strMessage { get; set; }

        public string strHyperlink { get; set; }

        public bool blnResult { get; set; }

        public frmDisplayQuestion()
        {
            InitializeComponent();
        }

        private void frmDisplayQuestion_Load(object sender, EventArgs e)
        {
            NORMEVEX.Design.clsDesign objDesign = new NORMEVEX.Design.clsDesign();

            try
            {
                blnResult = false;
                lblHeaderTitle.Text = strFormTitle;
                this.Text = strFormTitle;
                lblMessage.Text = strMessage;
                lnkHyperlink.Visible = !string.IsNullOrEmpty(strHyperlink);

                objDesign.SetFormDesign(this);
            }
            catch (Exception ex)
            {
                objMessage.DisplayExceptionError(ex);
            }
        }

        private void lnkHyperlink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            try
            {
                Process.Start(strHyperlink);
            }
            catch (Exception ex)
            {
                objMessage.DisplayExceptionError(ex);
            }
        }

        private void btnYes_Click(object sender, EventArgs e)
        {
            blnResult = true;
            this.Close();
        }

        private void btnNo_Click(object sender, EventArgs e)
        {
            blnResult = false;
            this.Close();
        }
    }
}
