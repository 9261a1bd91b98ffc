/*
 * Submission outcome states: none, pending, partial, successful or failed.
 */
namespace DraleRix.Pensions.Constants
{
    public class NESTSubmissionStatus
    {
        public const string strNone = "None";
        public const string strPending = "Pending";
        public const string strPartial = "Partial";
        public const string strSuccessful = "Successful";
        public const string strFailed = "Failed";
    }
}
