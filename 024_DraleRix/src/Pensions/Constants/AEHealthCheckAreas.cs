/*
 * Labels naming auto-enrolment health check areas, covering whether the pension is active,
 * enrolment, contractual enrolment, the DB transitional period, postponement, the pension end date
 * and opting out.
 */
namespace DraleRix.Pensions.Constants
{
    public class AEHealthCheckAreas
    {
        public const string strAEPensionActive = "AE Pension Active";
        public const string strEnrolment = "Enrolment";
        public const string strContractualEnrolment = "Contractual Enrolment";
        public const string strDBTransitionalPeriod = "DB Transitional Period";
        public const string strPostponement = "Postponement";
        public const string strPensionEndDate = "Pension End Date";
        public const string strOptingOut = "Opting Out";
    }
}
