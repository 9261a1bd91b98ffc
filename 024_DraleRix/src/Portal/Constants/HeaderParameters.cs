/*
 * Holds request header names; all start with X- except the bearer token name, which is lower case
 * with an underscore.
 */
namespace DraleRix.Portal.Constants
{
    public class HeaderParameters
    {
        #region Constants
            public const string strAUTHENTICATION_CREDENTIALS = "X-AUTH";
            public const string strREFRESH_TOKEN = "X-TOKEN";
            public const string strBEARER_TOKEN = "access_token";
            public const string strDEVELOPER_KEY = "X-DEVELOPER-KEY";
            public const string strAPI_STATUS = "X-API-STATUS";
        #endregion Constants
    }
}
