using System;
using System.Collections.Generic;
using System.Windows.Forms;
using BRASAVEL;
using GalneRen.Payroll.Enums;

namespace NORMEVEX
{
    /// <summary>
    /// Lists business-layer messages in a grid. Set the properties (or pass them to the
    /// constructor) before the form loads, because they are read once, in the Load handler.
    /// </summary>
    public partial class frmDisplayErrors : Form
    {
        private NORMEVEX.Message.clsMessage objMessage = new NORMEVEX.Message.clsMessage();

        #region ** Properties

        public string strFormTitle { get; set; }

        /// <summary>
        /// False by default, so the Print button stays hidden unless the caller turns it on.
        /// </summary>
        public bool blnAllowPrinting { get; set; }

        public bool blnAllowExporting { get; set; }

        /// <summary>
        /// The caller's list is kept by reference, not copied. It defaults to an empty list.
        /// </summary>
        public List<clsBLLMessage> BLLMessages { get; set; } = new List<clsBLLMessage>();

        #endregion

        public frmDisplayErrors()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The variant is the caller's; the form's icon follows the current variant (SetFormDesign).
        /// </summary>
        public frmDisplayErrors(string vstrFormTitle, bool vblnAllowExporting, bool vblnAllowPrinting, VariantType venmVariantType = VariantType.TALMEVIK, List<clsBLLMessage> vlsBLLMessages = null)
            : this()
        {
            strFormTitle = vstrFormTitle;
            blnAllowExporting = vblnAllowExporting;
            blnAllowPrinting = vblnAllowPrinting;
            if (vlsBLLMessages != null)
            {
                BLLMessages = vlsBLLMessages;
            }
        }

        #region ** Event Handlers

        /// <summary>
        /// Any failure is shown to the user here and the dialog still opens.
        /// </summary>
        private void frmDisplayErrors_Load(object sender, EventArgs e)
        {
            NORMEVEX.Design.clsDesign objDesign = new NORMEVEX.Design.clsDesign();

            try
            {
                objDesign.SetFormDesign(this);
                Populate();
            }
            catch (Exception ex)
            {
                objMessage.DisplayExceptionError(ex);
            }
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        #endregion

        #region ** Population

        private bool Populate()
        {
            bool blnResult = true;
            clsDataGridView objDataGridView = new clsDataGridView();

            try
            {
                // A null or empty title gets the default header; the window caption then keeps
                // its designer text.
                if (!string.IsNullOrEmpty(strFormTitle))
                {
                    lblHeaderTitle.Text = strFormTitle;
                    this.Text = strFormTitle;
                }
                else
                {
                    lblHeaderTitle.Text = "Error";
                }

                btnPrint.Visible = blnAllowPrinting;
                btnExport.Visible = blnAllowExporting;

                objDataGridView.dgvControl = dgvErrors;
                objDataGridView.PopulateBLLMessages(objDataGridView, BLLMessages);
            }
            catch (Exception ex)
            {
                objMessage.DisplayExceptionError(ex);
            }

            return blnResult;
        }

        #endregion
    }
}
