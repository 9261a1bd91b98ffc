/*
 * Column header texts for a company summary grid after staging. Every constant is a string holding
 * header text, despite the lng and dtm prefixes on three of them.
 */
namespace DraleRix.Pensions.Constants
{
    public class CompanyAutoEnrolmentSummaryPostStagingDataGridColumnHeaders
    {
        public const string strCompanyName = "Company Name";
        public const string strPensionFundName = "Default Pension Fund";
        public const string lngCommsCount = "Communications Due";
        public const string lngSubmissionsCount = "Submissions Pending";
        public const string dtmLastSynced = "Last Synced";
        public const string strWarning = "Warnings";
    }
}
