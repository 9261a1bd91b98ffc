/*
 * Holds status names as text, Created and OK, rather than numeric codes.
 */
namespace DraleRix.WebResponse.Constants
{
    public class HttpStatusCodes
    {
        #region Constants
            public const string strCreated = "Created";
            public const string strOK = "OK";
        #endregion Constants
    }
}
