/*
 * Column header texts for a company status grid. The checklist header is only "% Complete", so the
 * percent sign is part of the text.
 */
namespace DraleRix.Pensions.Constants
{
    public class CompanyAutoEnrolmentStatusDataGridColumnHeaders
    {
        public const string strCOMPANY_NAME = "Company Name";
        public const string strSTAGING_DATE = "Staging Date";
        public const string strBENEFICIARY_NAME = "Beneficiary Name";
        public const string strTALMEVIK_ASSESSING = "Talmevik Assessing";
        public const string strCHECKLIST_COMPLETE = "% Complete";
    }
}
