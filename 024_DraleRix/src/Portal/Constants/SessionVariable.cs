/*
 * Holds the key under which the user session is kept.
 */
namespace DraleRix.Portal.Constants
{
    public class SessionVariable
    {
        #region Constants
            public const string strUSER_SESSION = "USER_SESSION";
        #endregion Constants
    }
}
