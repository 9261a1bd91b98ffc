/*
 * Holds the live and sandbox API base addresses, a results upload address, and an API version
 * string.
 */
namespace DraleRix.PensionAPI.Constants
{
    public class PensionSyncBase
    {
        #region Constants
            /// <summary>
            /// Internal, so only this assembly can read the live base.
            /// </summary>
            internal const string strURL_BASE = @"https://api.pensionsync.com/api";
            public const string strURL_BASE_TEST = @"https://sandboxapi.pensionsync.com/api";
            public const string strPENSION_PLAYPEN_RESULTS = @"https://dev.pensionplaypen.com/auto-upload/";
            public const string strVERSION = "1.1";
        #endregion Constants
    }
}
