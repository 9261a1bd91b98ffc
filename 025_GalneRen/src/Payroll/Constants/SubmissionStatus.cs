/*
 * Seven submission status labels, each a single capitalised word, covering None and Unsubmitted
 * through Pending, Partial, Successful, Failed and Response.
 */
namespace GalneRen.Payroll.Constants
{
    public class SubmissionStatus
    {
        public const string strNone = "None";
        public const string strUnsubmitted = "Unsubmitted";
        public const string strPartial= "Partial";
        public const string strSuccessful = "Successful";
        public const string strFailed = "Failed";
        public const string strResponse = "Response";
        public const string strPending = "Pending";
    }
}
