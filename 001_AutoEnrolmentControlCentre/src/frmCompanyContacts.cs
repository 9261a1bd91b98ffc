using System;
using System.Data.SqlClient;
using System.Windows.Forms;
using DORVAVO.Datasets.Extended;
using NORMEVEX;
using NORMEVEX.Design;
using GalneRen.PL.DataGridView.Enums;
using Message = NORMEVEX.Message;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// Lists all the contacts of a company.
    /// </summary>
    public partial class frmCompanyContacts : Form
    {
        private int intPKCompany { get; set; }

        private Message.clsMessage objMessage { get; set; }

        public frmCompanyContacts(int vintPKCompany)
        {
            InitializeComponent();
            intPKCompany = vintPKCompany;
        }

        public bool PopulateCompanyContacts()
        {
            bool blnSuccess = true;
            clsDataGridView objGrid = new clsDataGridView(DataGridViewType.CompanyContact, dgvCompanyContacts, null, 1);
            dstxCompanyContacts.vwCompanyContactsDataTable dtCompanyContacts = new dstxCompanyContacts.vwCompanyContactsDataTable();

            try
            {
                blnSuccess = objGrid.PopulateCompanyContactDataGrid(objGrid, intPKCompany, dtCompanyContacts);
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

        private void frmCompanyContacts_Load(object sender, EventArgs e)
        {
            clsDesign objDesign = new clsDesign();
            objDesign.SetFormDesign(this);
            PopulateCompanyContacts();
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
