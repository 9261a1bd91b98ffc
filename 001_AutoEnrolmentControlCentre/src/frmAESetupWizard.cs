using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using BRASAVEL;
using DORVAVO.Datasets.Standard;
using NORMEVEX;
using NORMEVEX.Design;
using Message = NORMEVEX.Message;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// Sets up auto enrolment for a company from its staging checklist: the chosen pension scheme
    /// becomes the company's default auto enrolment pension, and the checklist is told so.
    /// </summary>
    public partial class frmAESetupWizard : Form
    {
        private int intPKCompany { get; set; }

        /// <summary>
        /// The checklist's own company row, so the scheme chosen here is on the row the checklist
        /// saves.
        /// </summary>
        private dstCompany.tblCompanyRow drCompany { get; set; }

        private frmCompanyAEPreStagingPlan frmParent { get; set; }

        private List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();

        private Message.clsMessage objMessage { get; set; }

        public frmAESetupWizard(int vintPKCompany, dstCompany.tblCompanyRow vdrCompany, frmCompanyAEPreStagingPlan vfrmParent)
        {
            InitializeComponent();

            intPKCompany = vintPKCompany;
            drCompany = vdrCompany;
            frmParent = vfrmParent;
        }

        public bool PopulatePensionFunds()
        {
            clsComboBox objComboBox = new clsComboBox();

            objComboBox.cboControl = cboPensionFund;
            return objComboBox.PopulateAEPensionFundsForCompany(objComboBox, intPKCompany);
        }

        /// <summary>
        /// Marks the chosen scheme as the default auto enrolment pension and records it on the
        /// company. False, with messages in lsBLLMessage, when no scheme is chosen or a save fails.
        /// </summary>
        public bool SaveSetup()
        {
            bool blnSuccess = true;
            int intPK = 0;
            clsPensionFund objPensionFund = new clsPensionFund();
            clsCompany objCompany = new clsCompany();

            lsBLLMessage.Clear();

            DataRowView drvPensionFund = cboPensionFund.SelectedItem as DataRowView;
            if (drvPensionFund == null)
            {
                lsBLLMessage.Add(new clsBLLMessage("Select the company's auto enrolment pension scheme.", clsEnum.enmMessageType.Warning));
                return false;
            }

            dstPensionFund.tblPensionFundRow drPensionFund = (dstPensionFund.tblPensionFundRow)drvPensionFund.Row;
            drPensionFund.blnDefaultAEPension = true;
            blnSuccess = objPensionFund.UpdateRow(drPensionFund, ref lsBLLMessage);

            if (blnSuccess)
            {
                drCompany.lngFKAEPensionSchemeType = drPensionFund.lngPKPensionFund;
                blnSuccess = objCompany.SaveRow(drCompany, ref intPK, ref lsBLLMessage);
            }

            return blnSuccess;
        }

        private void frmAESetupWizard_Load(object sender, EventArgs e)
        {
            clsDesign objDesign = new clsDesign();
            objDesign.SetFormDesign(this);

            try
            {
                PopulatePensionFunds();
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

        private void btnFinish_Click(object sender, EventArgs e)
        {
            try
            {
                if (SaveSetup())
                {
                    frmParent.AeWizardSuccess();
                    frmParent.RefreshCompanyPensionPanel();
                    this.Close();
                }
                else
                {
                    NORMEVEX.frmDisplayErrors frmErrors = new NORMEVEX.frmDisplayErrors("Auto Enrolment Set Up", false, true, GalneRen.Payroll.Enums.VariantType.TALMEVIK, lsBLLMessage);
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

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
