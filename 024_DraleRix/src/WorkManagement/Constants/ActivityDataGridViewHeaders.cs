/*
 * Holds seven header texts for an activity grid; the company name column is headed Regarding, and
 * the duration header states its unit, hours.
 */
namespace DraleRix.WorkManagement.Constants
{
    public class ActivityDataGridViewHeaders
    {
        #region Constants
            public const string strCOMPANY_NAME = "Regarding";
            public const string strSUBJECT = "Subject";
            public const string strASSIGNED_TO = "Assigned To";
            public const string strESTIMATED_DURATION = "Estimated Duration (Hours)";
            public const string strDUE_DATE = "Due Date";
            public const string strPROGRESS = "Progress";
            public const string strACTION = "Action";
        #endregion Constants
    }
}
