/*
 * Holds one fixed referrer value for request headers.
 */
namespace DraleRix.Portal.Constants
{
    public class HeaderValues
    {
        #region Constants
            public const string strREFERRER = "TalmevikAPI";
        #endregion Constants
    }
}
