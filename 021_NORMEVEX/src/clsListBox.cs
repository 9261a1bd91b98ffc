using System;
using System.Windows.Forms;

namespace NORMEVEX
{
    /// <summary>
    /// Fills a list box with companies, showing the company name and holding its key, as
    /// clsComboBox does for combo boxes.
    /// </summary>
    public class clsListBox
    {
        private System.Windows.Forms.ListBox _lstControl;
        public System.Windows.Forms.ListBox lstControl
        {
            get { return _lstControl; }
            set { _lstControl = value; }
        }

        /// <summary>
        /// All companies, in the given order.
        /// </summary>
        public bool PopulateCompanies(clsListBox vobjList, DORVAVO.clsEnum.enmCompanyKeyFieldsOrder venmOrder)
        {
            bool blnRetVal = true;

            BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
            DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable dtbCompanyKeyFields = new DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable();

            try
            {
                blnRetVal = objCompany.GetCompanyRowsForKeyFields(ref dtbCompanyKeyFields, venmOrder);
                SetDataSource(vobjList, dtbCompanyKeyFields);
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// The companies the user may work on.
        /// </summary>
        public bool PopulateCompaniesByUser(clsListBox vobjList, int vintPKUser)
        {
            bool blnRetVal = true;

            BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
            DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable dtbCompanyKeyFields = new DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable();

            try
            {
                blnRetVal = objCompany.GetCompanyRowsForKeyFieldsByUser(ref dtbCompanyKeyFields, vintPKUser);
                SetDataSource(vobjList, dtbCompanyKeyFields);
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// The companies of the section that the user may work on.
        /// </summary>
        public bool PopulateCompaniesByUserAndSection(clsListBox vobjList, int vintPKSection, int vintPKUser)
        {
            bool blnRetVal = true;

            BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
            DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable dtbCompanyKeyFields = new DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable();

            try
            {
                blnRetVal = objCompany.GetCompanyRowsForKeyFieldsByUserAndSection(ref dtbCompanyKeyFields, vintPKUser, vintPKSection);
                SetDataSource(vobjList, dtbCompanyKeyFields);
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// The companies of the section, in the given order.
        /// </summary>
        public bool PopulateCompaniesBySection(clsListBox vobjList, DORVAVO.clsEnum.enmCompanyKeyFieldsOrder venmOrder, int vintPKSection)
        {
            bool blnRetVal = true;

            BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
            DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable dtbCompanyKeyFields = new DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable();

            try
            {
                blnRetVal = objCompany.GetCompanyRowsForKeyFieldsBySection(ref dtbCompanyKeyFields, venmOrder, vintPKSection);
                SetDataSource(vobjList, dtbCompanyKeyFields);
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        private void SetDataSource(clsListBox vobjList, DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable vdtbCompanyKeyFields)
        {
            vobjList.lstControl.DataSource = vdtbCompanyKeyFields;
            vobjList.lstControl.DisplayMember = vdtbCompanyKeyFields.strCompanyNameColumn.ColumnName;
            vobjList.lstControl.ValueMember = vdtbCompanyKeyFields.lngPKCompanyColumn.ColumnName;
        }
    }
}
