/*
 * Status values as single PascalCase words with no spaces, unlike the spaced display texts
 * elsewhere. Plain == comparison matches only in exact case, so "completed" would not equal
 * strCOMPLETED.
 */
namespace DraleRix.PensionAPI.Constants
{
    public class PensionSyncStatus
    {
        public const string strNOT_STARTED = "NotStarted";
        public const string strRUNNING = "Running";
        public const string strCOMPLETED = "Completed";
        public const string strERRORED = "Errored";
        public const string strVALIDATION_ERROR = "ValidationError";
        public const string strDELIVERY_ERROR = "DeliveryError";
        public const string strAUTHORIZATION_REQUIRED = "AuthorizationRequired";
        public const string strAUTHORIZATION_PENDING = "AuthorizationPending";
    }
}
