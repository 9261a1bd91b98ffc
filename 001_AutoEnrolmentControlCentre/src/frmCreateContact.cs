using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using BRASAVEL;
using DORVAVO.Datasets.Standard;
using NORMEVEX.Design;
using GalneRen.Generic.Enums;
using GalneRen.Payroll.EnumConversion;
using Message = NORMEVEX.Message;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// Adds a contact of one type ("Primary", "Auto Enrolment", ...) to a company.
    /// </summary>
    public partial class frmCreateContact : Form
    {
        private int intPKCompany { get; set; }

        public ContactType enmContactType { get; private set; }

        private List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();

        private Message.clsMessage objMessage { get; set; }

        /// <summary>
        /// vstrContactType is the contact type's name as the enum conversion writes it.
        /// </summary>
        public frmCreateContact(string vstrContactType, int vintPKCompany)
        {
            InitializeComponent();

            intPKCompany = vintPKCompany;
            enmContactType = GetContactType(vstrContactType);

            this.Text = "Create " + vstrContactType + " Contact";
            lblTitle.Text = this.Text;
        }

        /// <summary>
        /// The contact type whose name is vstrContactType; SELECT when no type has that name.
        /// </summary>
        public static ContactType GetContactType(string vstrContactType)
        {
            clsEnumConversion objEnumConversion = new clsEnumConversion();

            foreach (ContactType enmType in Enum.GetValues(typeof(ContactType)))
            {
                string strName = "";
                objEnumConversion.GetContactTypeFromEnum(enmType, ref strName);

                if (strName == vstrContactType)
                {
                    return enmType;
                }
            }

            return ContactType.SELECT;
        }

        /// <summary>
        /// Saves the contact with its type; validation messages are added to lsBLLMessage.
        /// </summary>
        public bool SaveContact()
        {
            clsPerson objPerson = new clsPerson();
            dstPerson.tblPersonDataTable dtPerson = new dstPerson.tblPersonDataTable();
            dstPerson.tblPersonRow drPerson = (dstPerson.tblPersonRow)dtPerson.NewRow();

            drPerson.lngFKCompany = intPKCompany;
            drPerson.strForenames = txtForenames.Text;
            drPerson.strSurname = txtSurname.Text;
            drPerson.strWorkEmailAddress = txtWorkEmail.Text;
            drPerson.strTelephoneNumber = txtTelephone.Text;

            lsBLLMessage.Clear();
            return objPerson.InsertContact(drPerson, enmContactType, ref lsBLLMessage);
        }

        private void frmCreateContact_Load(object sender, EventArgs e)
        {
            clsDesign objDesign = new clsDesign();
            objDesign.SetFormDesign(this);
        }

        private void btnSave_Click(object sender, EventArgs e)
        {
            try
            {
                if (SaveContact())
                {
                    this.Close();
                }
                else
                {
                    NORMEVEX.frmDisplayErrors frmErrors = new NORMEVEX.frmDisplayErrors("Contact not saved", false, true, GalneRen.Payroll.Enums.VariantType.TALMEVIK, lsBLLMessage);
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
