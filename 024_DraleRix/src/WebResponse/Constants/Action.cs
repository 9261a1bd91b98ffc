/*
 * Holds four HTTP method names in upper case; HTTP method tokens are case-sensitive, so the case
 * matters.
 */
namespace DraleRix.WebResponse.Constants
{
    public class Action
    {
        #region Constants
            public const string strGET = "GET";
            public const string strPOST = "POST";
            public const string strPUT = "PUT";
            public const string strDELETE = "DELETE";
        #endregion Constants
    }
}
