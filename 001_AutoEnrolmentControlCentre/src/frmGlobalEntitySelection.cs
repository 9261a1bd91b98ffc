using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using BRASAVEL;
using DORVAVO.Datasets.Standard;
using NORMEVEX.Design;
using GalneRen.Generic.Enums;
using GalneRen.Payroll;
using Message = NORMEVEX.Message;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// The forms that frmGlobalEntitySelection runs for a selection take it through this member.
    /// </summary>
    public interface IGlobalSelectionForm
    {
        clsSelectionGlobalAutoEnrolmentReport objSelection { get; set; }
    }

    /// <summary>
    /// Shows the companies a global task is about to run for, with its options, and on Continue
    /// hands the selection to the task's form and opens it.
    /// </summary>
    public partial class frmGlobalEntitySelection : Form
    {
        #region Variables

        private Form frmTarget { get; set; }

        private bool blnModal { get; set; }

        public clsSelectionGlobalAutoEnrolmentReport objSelection { get; private set; }

        private Message.clsMessage objMessage { get; set; }

        #endregion

        #region Constructor

        /// <summary>
        /// vfrmTarget implements IGlobalSelectionForm; with vblnModal it is shown as a dialog.
        /// </summary>
        public frmGlobalEntitySelection(Form vfrmTarget, string vstrTitle, bool vblnModal, clsSelectionGlobalAutoEnrolmentReport vobjSelection)
        {
            InitializeComponent();

            frmTarget = vfrmTarget;
            blnModal = vblnModal;
            objSelection = vobjSelection;

            this.Text = vstrTitle;
            lblTitle.Text = vstrTitle;
            chkNotSubmittedOnly.Checked = vobjSelection.blnNotSubmittedOnly;
        }

        #endregion

        #region Methods

        /// <summary>
        /// Lists the companies of the selection by name.
        /// </summary>
        public bool PopulateSelection()
        {
            bool blnSuccess = true;
            clsCompany objCompany = new clsCompany();

            lstSelection.Items.Clear();

            try
            {
                if (objSelection.enmGlobalSelectionType == GlobalSelectionType.All)
                {
                    lstSelection.Items.Add("All companies");
                }
                else if (objSelection.enmGlobalSelectionType == GlobalSelectionType.Section)
                {
                    lstSelection.Items.Add("Section " + objSelection.lngFKSection);
                }
                else
                {
                    foreach (int intPKCompany in objSelection.intCompanyPKs)
                    {
                        dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

                        if (objCompany.GetCompanyRow(intPKCompany, ref dtCompany) && dtCompany.Rows.Count > 0)
                        {
                            lstSelection.Items.Add(dtCompany[0].strCompanyName);
                        }
                    }
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                objMessage = new Message.clsMessage();
                objMessage.DisplayExceptionError(exc);
            }

            return blnSuccess;
        }

        #endregion

        #region Events

        private void frmGlobalEntitySelection_Load(object sender, EventArgs e)
        {
            clsDesign objDesign = new clsDesign();
            objDesign.SetFormDesign(this);
            PopulateSelection();
        }

        private void btnContinue_Click(object sender, EventArgs e)
        {
            objSelection.blnNotSubmittedOnly = chkNotSubmittedOnly.Checked;
            ((IGlobalSelectionForm)frmTarget).objSelection = objSelection;

            this.Hide();
            if (blnModal)
            {
                frmTarget.ShowDialog();
            }
            else
            {
                frmTarget.Show();
            }
            this.Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        #endregion
    }
}
