/*
 * Labels for a worker's assessment outcome. Besides the worker categories, they cover the state
 * before assessment and the state where the DOB is missing.
 */
namespace DraleRix.Pensions.Constants
{
    public class AutoEnrolmentCategory
    {
        public const string strNOT_YET_ASSESSED = "Not Yet Assessed";
        public const string strENTITLED_WORKER = "Entitled Worker";
        public const string strNON_ELIGIBLE_JOBHOLDER = "Non Eligible Jobholder";
        public const string strELIGIBLE_JOBHOLDER = "Eligible Jobholder";
        public const string strDOB_MISSING = "DOB Missing";
        public const string strWORKER = "Worker";
    }
}
