/*
 * Holds six header texts for a grid of company contacts; Forenames and Surname equal the headers
 * of the same name in DataGridColumnHeaders.
 */
namespace DraleRix.Payroll.Constants
{
    public class CompanyContactsDataGridColumnHeaders
    {
        #region Constants
            public const string strForenames = "Forenames";
            public const string strSurname = "Surname";
            public const string strTelephone = "Telephone";
            public const string strMobile = "Mobile";
            public const string strWorkEmail = "Work Email";
            public const string strContactType = "Contact Type";
        #endregion Constants
    }
}
