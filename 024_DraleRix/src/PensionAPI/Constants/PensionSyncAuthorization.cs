/*
 * Holds client credentials for the pension sync API, a test pair and a live pair of id and secret,
 * plus an intermediary id for test only.
 */
namespace DraleRix.PensionAPI.Constants
{
    public class PensionSyncAuthorization
    {
        #region Constants
            public const string strCLIENT_ID_TEST = "YOUR_TEST_CLIENT_ID";
            public const string strCLIENT_SECRET_TEST = "YOUR_TEST_CLIENT_SECRET";
            public const string strCLIENT_ID = "YOUR_CLIENT_ID"; 
            public const string strCLIENT_SECRET = "YOUR_CLIENT_SECRET";
            public const string strINTERMEDIARY_ID_TEST = "YOUR_TEST_INTERMEDIARY_ID";
        #endregion Constants
    }
}
