/*
 * File submission type labels, where full and pay-period variants of membership and contributions
 * share texts.
 */
namespace DraleRix.Pensions.Constants
{
    public class PensionFileSubmissionType
    {
        public const string strNone = "None";
        public const string strPreStagingAssessment = "Pre Staging Assessment";
        public const string strFullMembership = "Membership";
        /// <summary>
        /// This has the same text as strFullMembership; in the same way, the two contributions
        /// fields match. A stored string cannot tell the variants apart.
        /// </summary>
        public const string strPayPeriodMemberShip = "Membership";      
        public const string strFullContributions = "Contributions";
        public const string strPayPeriodContributions = "Contributions";
        public const string strPayPeriodMembershipAndContributions = "Membership & Contributions";
    }
}
