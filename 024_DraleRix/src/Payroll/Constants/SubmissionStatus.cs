/*
 * Lists seven submission states as text; Partial and Failed also appear in Result and Status, but
 * in upper case there, so equality checks do not match across them.
 */
namespace DraleRix.Payroll.Constants
{
    public class SubmissionStatus
    {
        #region Constants
            public const string strNone = "None";
            public const string strUnsubmitted = "Unsubmitted";
            public const string strPartial = "Partial";
            public const string strSuccessful = "Successful";
            public const string strFailed = "Failed";
            public const string strResponse = "Response";
            public const string strPending = "Pending";
        #endregion Constants
    }
}
