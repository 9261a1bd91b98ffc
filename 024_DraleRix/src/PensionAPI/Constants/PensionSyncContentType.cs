/*
 * Holds media types for request bodies: plain XML and two vendor XML types whose names carry
 * version 1.1, matching PensionSyncBase.strVERSION.
 */
namespace DraleRix.PensionAPI.Constants
{
    public class PensionSyncContentType
    {
        #region Constants

            public const string strAPPLICATION_XML = "application/xml";
            public const string strPASS_XML = "application/vnd.pass-1.1+xml";
            public const string strSASS_XML = "application/vnd.sass-1.1+xml";
        
        #endregion Constants
    }
}
