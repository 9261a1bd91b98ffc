using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using BRASAVEL;
using NORMEVEX.Design;
using NorteTor.PensionSync;
using GalneRen.Payroll;
using Message = NORMEVEX.Message;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// Submits the assessment data of each selected company to Pension Playpen through PensionSync.
    /// The results link arrives later on the company's PensionSync transaction.
    /// </summary>
    public partial class frmPensionPlaypenSubmission : Form, IGlobalSelectionForm
    {
        public clsSelectionGlobalAutoEnrolmentReport objSelection { get; set; }

        private Message.clsMessage objMessage { get; set; }

        public frmPensionPlaypenSubmission()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Submits every company of the selection; problems are added to rlsBLLMessage.
        /// </summary>
        public bool SubmitToPensionPlaypen(ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsPensionSync objPensionSync = new clsPensionSync();

            foreach (int intPKCompany in objSelection.intCompanyPKs)
            {
                int intPKPensionSyncTransaction = 0;
                string strJobId = "";

                if (!objPensionSync.SubmitAssessmentToPensionPlayPen(intPKCompany, ref intPKPensionSyncTransaction, ref strJobId, ref rlsBLLMessage))
                {
                    blnSuccess = false;
                }
            }

            return blnSuccess;
        }

        private void frmPensionPlaypenSubmission_Load(object sender, EventArgs e)
        {
            clsDesign objDesign = new clsDesign();
            objDesign.SetFormDesign(this);
        }

        private void btnSubmit_Click(object sender, EventArgs e)
        {
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();

            try
            {
                lblResult.Text = SubmitToPensionPlaypen(ref lsBLLMessage) ? "Assessment data submitted to Pension Playpen." : "Assessment data not submitted.";

                if (lsBLLMessage.Count > 0)
                {
                    NORMEVEX.frmDisplayErrors frmErrors = new NORMEVEX.frmDisplayErrors("Pension Playpen Submission", false, true, GalneRen.Payroll.Enums.VariantType.TALMEVIK, lsBLLMessage);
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
