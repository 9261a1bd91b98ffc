/*
 * Submission and retrieval type labels. Most retrieval texts begin with "Retrieve", but
 * strRetrieveCurrentSetupDetails reads only "Current Setup Details", so search by its actual text.
 */
namespace DraleRix.Pensions.Constants
{
    public class NESTSubmissionType
    {
        public const string strNone = "None";
        public const string strEnrolWorkers = "Enrol Workers";
        public const string strContributions = "Contributions";
        public const string strApproveForPayment = "Approve For Payment";
        public const string strSetUpNewEmployer = "Set Up New Employer";
        public const string strRetrieveOptOuts = "Retrieve Opt-Outs";
        public const string strRetrieveSchedules = "Retrieve Schedules";
        public const string strRetrieveCurrentSetupDetails = "Current Setup Details";
        public const string strRetrieveStoppedContributions = "Retrieve Stopped Contributions";
        public const string strRetrieveRefunds = "Retrieve Refunds";
    }
}
