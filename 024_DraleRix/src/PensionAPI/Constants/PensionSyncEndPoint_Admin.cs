/*
 * Live and sandbox URL templates for intermediary admin calls. Each live constant has a _TEST twin
 * with the same path on a separate sandbox host. Brace tokens such as {IntermediaryId} must be
 * replaced with real values before a request is sent.
 */
namespace DraleRix.PensionAPI.Constants
{
    public class PensionSyncEndPoint_Admin
    {
        public const string strPOST_INTERMEDIARY = "https://api.pensionsync.com/api/admin/intermediary/";
        public const string strPOST_SCOPE = "https://api.pensionsync.com/api/admin/intermediary/{IntermediaryId}/scope/";
        /// <summary>
        /// The POST and GET credentials constants hold identical URLs, so only the HTTP method
        /// tells the two operations apart; {CredentialType} is a second token to fill.
        /// </summary>
        public const string strPOST_CREDENTIALS = "https://api.pensionsync.com/api/admin/intermediary/{IntermediaryId}/{CredentialType}/credentials/";
        public const string strGET_CREDENTIALS = "https://api.pensionsync.com/api/admin/intermediary/{IntermediaryId}/{CredentialType}/credentials/";
        /// <summary>
        /// Unlike the other admin paths, the smtAuthorization path ends without a trailing slash.
        /// </summary>
        public const string strGET_SMT_AUTHORISATION = "https://api.pensionsync.com/api/admin/intermediary/{IntermediaryId}/smtAuthorization";


        //test endpoint
        public const string strPOST_INTERMEDIARY_TEST = "https://sandboxapi.pensionsync.com/api/admin/intermediary/";
        /// <summary>
        /// Nothing links a live path to its _TEST twin, so a change to one needs the same change to
        /// the other.
        /// </summary>
        public const string strPOST_SCOPE_TEST = "https://sandboxapi.pensionsync.com/api/admin/intermediary/{IntermediaryId}/scope/";
        public const string strPOST_CREDENTIALS_TEST = "https://sandboxapi.pensionsync.com/api/admin/intermediary/{IntermediaryId}/{CredentialType}/credentials/";
        public const string strGET_CREDENTIALS_TEST = "https://sandboxapi.pensionsync.com/api/admin/intermediary/{IntermediaryId}/{CredentialType}/credentials/";
        public const string strGET_SMT_AUTHORISATION_TEST = "https://sandboxapi.pensionsync.com/api/admin/intermediary/{IntermediaryId}/smtAuthorization";
    }
}
