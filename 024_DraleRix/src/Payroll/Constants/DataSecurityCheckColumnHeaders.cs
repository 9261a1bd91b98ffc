/*
 * Holds five header texts for a data security check grid; EmailAddress has no space, unlike
 * Company Name, the other two-word header here.
 */
namespace DraleRix.Payroll.Constants
{
    public class DataSecurityCheckColumnHeaders
    {
        #region Constants
            public const string strSection = "Section";
            public const string strCompanyName = "Company Name";
            public const string strEmailAddress = "EmailAddress";
            public const string strForenames = "Forenames";
            public const string strSurname = "Surname";
        #endregion Constants
    }
}
