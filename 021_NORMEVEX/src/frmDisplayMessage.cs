using System;
using System.Diagnostics;
using System.Windows.Forms;

namespace NORMEVEX
{
    /// <summary>
    /// A message box in the suite's style: a title, the message and, when strHyperlink is set, a
    /// "More information" link that opens that page. Set the properties before ShowDialog.
    /// </summary>
    public partial class frmDisplayMessage : Form
    {
        private NORMEVEX.Message.clsMessage objMessage = new NORMEVEX.Message.clsMessage();

        public string strFormTitle { get; set; }

        public string strMessage { get; set; }

        public string strHyperlink { get; set; }

        public frmDisplayMessage()
        {
            InitializeComponent();
        }

        private void frmDisplayMessage_Load(object sender, EventArgs e)
        {
            NORMEVEX.Design.clsDesign objDesign = new NORMEVEX.Design.clsDesign();

            try
            {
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

        private void btnOK_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
