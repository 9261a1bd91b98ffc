/*
 * Content types, hosts, credentials, endpoint URLs and job status text for the pensionSync API.
 * Each endpoint in the three EndPoint classes comes as a live URL and a _TEST twin that differs
 * only in using the sandboxapi host instead of api, and PensionSync_PensionPlayPen likewise pairs
 * a dev and a www host. Every endpoint is a full literal rather than being built from
 * PensionSyncBase, so editing a base host does not move any endpoint.
 */
namespace GalneRen.PensionAPI.Constants
{
     public class PensionSyncContentType
     {
          public const string strAPPLICATION_XML = "application/xml";
          /// <summary>
          /// Both vendor media types embed version 1.1, the same figure as strVERSION; a version
          /// change has to be made in all three strings.
          /// </summary>
          public const string strPASS_XML = "application/vnd.pass-1.1+xml";
          public const string strSASS_XML = "application/vnd.sass-1.1+xml";
     }

     public class PensionSyncBase
     {
          /// <summary>
          /// internal, unlike the rest of this file, so only code in the same assembly can read the
          /// live base, while the test base is public.
          /// </summary>
          internal const string strURL_BASE = @"https://api.pensionsync.com/api";
          public const string strURL_BASE_TEST = @"https://sandboxapi.pensionsync.com/api";
          /// <summary>
          /// Holds the same text as PensionSync_PensionPlayPen.strRESULTS_TEST.
          /// </summary>
          public const string strPENSION_PLAYPEN_RESULTS = @"https://dev.pensionplaypen.com/auto-upload/";
          public const string strVERSION = "1.1";
     }

     public class PensionSyncAuthorization
     {
          public const string strCLIENT_ID_TEST= "<PENSIONSYNC_CLIENT_ID_TEST>";
          public const string strCLIENT_SECRET_TEST = "<PENSIONSYNC_CLIENT_SECRET_TEST>";
          public const string strCLIENT_ID = "<PENSIONSYNC_CLIENT_ID>";
          public const string strCLIENT_SECRET = "<PENSIONSYNC_CLIENT_SECRET>";
          public const string strINTERMEDIARY_ID_TEST = "<PENSIONSYNC_INTERMEDIARY_ID_TEST>";
     }


     //EndPoint for Member Maintenance and Contributions
     public class PensionSyncEndPoint_MemberMaintenanceAndContributions
     {
          /// <summary>
          /// Ends in a slash, so an id appended directly becomes the last path segment; the error
          /// and export URLs have the same shape.
          /// </summary>
          public const string strGET_JOB = @"https://api.pensionsync.com/api/job/";
          public const string strGET_ERROR = @"https://api.pensionsync.com/api/job/error/";
          public const string strGET_EXPORT = @"https://api.pensionsync.com/api/export/";

          /// <summary>
          /// Three POST targets: combined maintenance and contributions, maintenance only, and
          /// contributions only.
          /// </summary>
          public const string strPOST_PASS = @"https://api.pensionsync.com/api/membermaintenance_and_contributions/";
          public const string strPOST_PASS_MAINTENANCE = @"https://api.pensionsync.com/api/membermaintenance/";
          public const string strPOST_PASS_CONTRIBUTIONS = @"https://api.pensionsync.com/api/membercontribution/";

          public const string strGET_JOB_TEST = @"https://sandboxapi.pensionsync.com/api/job/";
          public const string strGET_ERROR_TEST = @"https://sandboxapi.pensionsync.com/api/job/error/";
          public const string strGET_EXPORT_TEST = @"https://sandboxapi.pensionsync.com/api/export/";

          public const string strPOST_PASS_TEST = @"https://sandboxapi.pensionsync.com/api/membermaintenance_and_contributions/";
          public const string strPOST_PASS_MAINTENANCE_TEST = @"https://sandboxapi.pensionsync.com/api/membermaintenance/";
          public const string strPOST_PASS_CONTRIBUTIONS_TEST = @"https://sandboxapi.pensionsync.com/api/membercontribution/";
    }

     public class PensionSync_PensionPlayPen
     {
          public const string strRESULTS_TEST = @"https://dev.pensionplaypen.com/auto-upload/";
          public const string strRESULTS_LIVE = @"https://www.pensionplaypen.com/auto-upload/";
    }


     public class PensionSyncEndPoint_Admin
     {
          public const string strPOST_INTERMEDIARY = @"https://api.pensionsync.com/api/admin/intermediary/";
          /// <summary>
          /// Braced tokens such as {IntermediaryId} and {CredentialType} are literal text and must
          /// be replaced before the request is made.
          /// </summary>
          public const string strPOST_SCOPE = @"https://api.pensionsync.com/api/admin/intermediary/{IntermediaryId}/scope/";
          /// <summary>
          /// POST and GET credentials share one path, so only the HTTP method tells the two calls
          /// apart.
          /// </summary>
          public const string strPOST_CREDENTIALS = @"https://api.pensionsync.com/api/admin/intermediary/{IntermediaryId}/{CredentialType}/credentials/";
          public const string strGET_CREDENTIALS = @"https://api.pensionsync.com/api/admin/intermediary/{IntermediaryId}/{CredentialType}/credentials/";
          /// <summary>
          /// No trailing slash, unlike the other admin paths.
          /// </summary>
          public const string strGET_SMT_AUTHORISATION = @"https://api.pensionsync.com/api/admin/intermediary/{IntermediaryId}/smtAuthorization";

          public const string strPOST_INTERMEDIARY_TEST = @"https://sandboxapi.pensionsync.com/api/admin/intermediary/";
          public const string strPOST_SCOPE_TEST = @"https://sandboxapi.pensionsync.com/api/admin/intermediary/{IntermediaryId}/scope/";
          public const string strPOST_CREDENTIALS_TEST = @"https://sandboxapi.pensionsync.com/api/admin/intermediary/{IntermediaryId}/{CredentialType}/credentials/";
          public const string strGET_CREDENTIALS_TEST = @"https://sandboxapi.pensionsync.com/api/admin/intermediary/{IntermediaryId}/{CredentialType}/credentials/";
          public const string strGET_SMT_AUTHORISATION_TEST = @"https://sandboxapi.pensionsync.com/api/admin/intermediary/{IntermediaryId}/smtAuthorization";
     }

     public class PensionSyncEndPoint_WorkerInstruction
     {
          /// <summary>
          /// Three tokens to fill, {IntermediaryId}, {DestinationId} and {EmployerId}, on the v2
          /// worker_instruction route.
          /// </summary>
          public const string strGET_WORKER_INSTRUCTION = @"https://api.pensionsync.com/api/worker_instruction/v2/{IntermediaryId}/destination/{DestinationId}/employerId/{EmployerId}";

          public const string strGET_WORKER_INSTRUCTION_TEST = @"https://sandboxapi.pensionsync.com/api/worker_instruction/v2/{IntermediaryId}/destination/{DestinationId}/employerId/{EmployerId}";

     }

     public class PensionSyncStatus
     {
          /// <summary>
          /// Status names as single PascalCase words; strCOMPLETED has the same text as
          /// JobStatus.strCompleted in the job service constants.
          /// </summary>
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
