/*
 * Lists full endpoint addresses as a live set and a sandbox set with identical paths, each ending
 * in a slash so a path part can be appended directly. The live ones begin with
 * PensionSyncBase.strURL_BASE and the sandbox ones with strURL_BASE_TEST. They are written out in
 * full rather than built from those bases, so a host change must be made in both places.
 */
namespace DraleRix.PensionAPI.Constants
{
    public class PensionSyncEndPoint_MemberMaintenanceAndContributions
    {
        // https://apidocumentation.pensionsync.com/endpoints/
        #region Constants

            public const string strGET_JOB = "https://api.pensionsync.com/api/job/";
            public const string strGET_ERROR = "https://api.pensionsync.com/api/job/error/";
            public const string strGET_EXPORT = "https://api.pensionsync.com/api/export/";

            /// <summary>
            /// Three posting endpoints: maintenance and contributions together, or each alone.
            /// </summary>
            public const string strPOST_PASS = "https://api.pensionsync.com/api/membermaintenance_and_contributions/";
            public const string strPOST_PASS_MAINTENANCE = "https://api.pensionsync.com/api/membermaintenance/";
            public const string strPOST_PASS_CONTRIBUTIONS = "https://api.pensionsync.com/api/membercontribution/";
        
           public const string strGET_JOB_TEST = "https://sandboxapi.pensionsync.com/api/job/";
            public const string strGET_ERROR_TEST = "https://sandboxapi.pensionsync.com/api/job/error/";
            public const string strGET_EXPORT_TEST = "https://sandboxapi.pensionsync.com/api/export/";

            public const string strPOST_PASS_TEST = "https://sandboxapi.pensionsync.com/api/membermaintenance_and_contributions/";
            public const string strPOST_PASS_MAINTENANCE_TEST = "https://sandboxapi.pensionsync.com/api/membermaintenance/";
            public const string strPOST_PASS_CONTRIBUTIONS_TEST = "https://sandboxapi.pensionsync.com/api/membercontribution/";

        #endregion Constants
    }

    /// <summary>
    /// Results upload addresses; the test one is the same text as
    /// PensionSyncBase.strPENSION_PLAYPEN_RESULTS.
    /// </summary>
    public class PensionSync_PensionPlayPen
    {
        #region Constants

            public const string strRESULTS_TEST = "https://dev.pensionplaypen.com/auto-upload/";
            public const string strRESULTS_LIVE = "https://www.pensionplaypen.com/auto-upload/";
        
        #endregion Constants
    }
}
