/*
 * Five column captions. strEmailAddress is the one-word EmailAddress, the same as the field name
 * in ColumnHeaders.strCompany, while Company Name keeps its space.
 */
namespace GalneRen.Payroll.Constants
{
    public class DataSecurityCheckColumnHeaders
    {
        public const string strSection = "Section";

        public const string strCompanyName = "Company Name";

        public const string strEmailAddress = "EmailAddress";

        public const string strForenames = "Forenames";

        public const string strSurname = "Surname";
    }
}
