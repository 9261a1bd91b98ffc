/*
 * Lists six progress states of an activity as text, from Scheduled to Complete; the two waiting
 * states say who the activity is waiting on.
 */
namespace DraleRix.WorkManagement.Constants
{
    public class ActivityProgress
    {
        #region Constants
            public const string strSCHEDULED = "Scheduled";
            public const string strIN_PROGRESS = "In Progress";
            public const string strON_HOLD = "On Hold";
            public const string strWAITING_ON_CUSTOMER = "Waiting on Customer";
            public const string strWAITING_ON_SUPPORT = "Waiting on Support";
            public const string strCOMPLETE = "Complete";
        #endregion Constants
    }
}
