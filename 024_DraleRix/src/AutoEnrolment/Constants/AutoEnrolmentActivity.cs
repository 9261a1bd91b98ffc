/*
 * Activity descriptions for an employee's auto-enrolment events. They are C# const fields, so
 * their text is compiled into every assembly that uses them, and changing a text needs those
 * assemblies rebuilt. Values mix sentence case and title case, so matching must use the exact
 * strings.
 */
namespace DraleRix.AutoEnrolment.Constants
{
    public class AutoEnrolmentActivity
    {
        //Auto Enrolment Activity Types
        public const string strEMPLOYEE_AUTO_ENROLLED = "Automatically Enrolled";
        /// <summary>
        /// Holds the same text as strEMPLOYEE_AUTO_ENROLLED, so a stored description alone cannot
        /// show which of the two constants produced it.
        /// </summary>
        public const string strEMPLOYEE_AUTO_ENROLLED_22 = "Automatically Enrolled";
        public const string strENROLMENT_AFTER_OPT_IN = "Opted In";
        public const string strEMPLOYEE_IN_QUALIFYING_SCHEME_PRIOR_TO_STAGING = "Employee in Qualifying Scheme Prior to Staging";
        public const string strDB_TRANSITIONAL_PERIOD_APPLIED = "DB Transitional Period Applied";
        public const string strPOSTPONEMENT_APPLIED = "Assessment Postponed";
        public const string strPENSION_CONTRIBUTION_ENDED = "Pension Contributions Ended";
        public const string strEMPLOYEE_OPT_OUT = "Opted Out";
        public const string strEMPLOYEE_ASSESSED_NON_ELIGIBLE = "Assessed as Non Eligible Jobholder";
        public const string strEMPLOYEE_ASSESSED_ENTITLED_WORKER = "Assessed as Entitled Worker";      
        public const string strEMPLOYEE_CONTRACTUALLY_ENROLLED = "Contractually Enrolled";
        public const string strENROLLED_AFTER_CEASED_QUALIFYING_SCHEME = "Enrolled after end of Qualifying Scheme";
        public const string strENROLLED_ON_THREE_YEAR_ANNIVERSARY = "Enrolled on three year anniversary";
        public const string strEMPLOYEE_ASSESSED_WORKER = "Assessed as Worker";
    }
}
