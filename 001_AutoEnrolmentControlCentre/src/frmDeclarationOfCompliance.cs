using System;
using System.Data.SqlClient;
using System.Windows.Forms;
using NORMEVEX;
using NORMEVEX.Design;
using GalneRen.Payroll;
using GalneRen.PL.DataGridView.Enums;
using Message = NORMEVEX.Message;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// Lists, for the selected companies, the details they declare to The Pensions Regulator in their
    /// declaration of compliance.
    /// </summary>
    public partial class frmDeclarationOfCompliance : Form, IGlobalSelectionForm
    {
        public clsSelectionGlobalAutoEnrolmentReport objSelection { get; set; }

        private Message.clsMessage objMessage { get; set; }

        public frmDeclarationOfCompliance()
        {
            InitializeComponent();
        }

        public bool PopulateDeclarationOfCompliance()
        {
            bool blnSuccess = true;
            clsDataGridView objGrid = new clsDataGridView(DataGridViewType.DeclarationOfCompliance, dgvDeclarationOfCompliance, null, 1);

            try
            {
                objGrid.objSelection = objSelection;
                blnSuccess = objGrid.PopulateDeclarationOfComplianceDataGrid(objGrid);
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

        private void frmDeclarationOfCompliance_Load(object sender, EventArgs e)
        {
            clsDesign objDesign = new clsDesign();
            objDesign.SetFormDesign(this);
            PopulateDeclarationOfCompliance();
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
