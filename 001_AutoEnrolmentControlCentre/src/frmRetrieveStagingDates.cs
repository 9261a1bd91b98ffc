using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using BRASAVEL;
using DORVAVO.Datasets.Standard;
using NORMEVEX.Design;
using NorteTor.TheMiraRex;
using GalneRen.Payroll;
using Message = NORMEVEX.Message;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// Retrieves the staging date of each selected company from the Regulator and stores it on the
    /// company, keeping a date already held unless asked to overwrite it.
    /// </summary>
    public partial class frmRetrieveStagingDates : Form, IGlobalSelectionForm
    {
        public clsSelectionGlobalAutoEnrolmentReport objSelection { get; set; }

        private Message.clsMessage objMessage { get; set; }

        public frmRetrieveStagingDates()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Runs the retrieval for every company of the selection; the Regulator's answers and any
        /// problems are added to rlsBLLMessage.
        /// </summary>
        public bool RetrieveStagingDates(bool vblnOverwriteExistingStagingDate, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsCompany objCompany = new clsCompany();
            clsMiraRex objMiraRex = new clsMiraRex();

            foreach (int intPKCompany in objSelection.intCompanyPKs)
            {
                dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

                if (objCompany.GetCompanyRow(intPKCompany, ref dtCompany) && dtCompany.Rows.Count > 0)
                {
                    if (!objMiraRex.RetrieveStagingDate(dtCompany[0], vblnOverwriteExistingStagingDate, ref rlsBLLMessage))
                    {
                        blnSuccess = false;
                    }
                }
                else
                {
                    blnSuccess = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Company not found.", clsEnum.enmMessageType.Error));
                }
            }

            return blnSuccess;
        }

        private void frmRetrieveStagingDates_Load(object sender, EventArgs e)
        {
            clsDesign objDesign = new clsDesign();
            objDesign.SetFormDesign(this);
        }

        private void btnRetrieve_Click(object sender, EventArgs e)
        {
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();

            try
            {
                lblResult.Text = RetrieveStagingDates(chkOverwrite.Checked, ref lsBLLMessage) ? "Staging dates retrieved." : "Staging dates not retrieved.";

                if (lsBLLMessage.Count > 0)
                {
                    NORMEVEX.frmDisplayErrors frmErrors = new NORMEVEX.frmDisplayErrors("Retrieve Staging Dates", false, true, GalneRen.Payroll.Enums.VariantType.TALMEVIK, lsBLLMessage);
                    frmErrors.ShowDialog();
                }
            }
            catch (SqlException exc)
            {
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }
            catch (Exception exc)
            {
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
