/*
 * Builds NEST web service addresses from parts: a live or development base URI with an operation
 * name appended. Request operations are bare path segments, while retrieval operations end in a
 * question mark so a query string can follow at once. NESTNamespaces holds XML namespace URIs, all
 * but one sharing a common base.
 */
namespace DraleRix.PensionAPI.Constants
{
    public class NESTRequest
    {
        #region Constants
            /// <summary>
            /// Both bases end in a slash, so appending an operation such as enrol-workers gives a
            /// full address with no extra separator.
            /// </summary>
            public const string strBase_URI = "https://ws.nestpensions.org.uk/psp-webservices/employer/v1/";
            public const string strBase_URI_DEV = "https://netews.nestpensions.org.uk/psp-webservices/employer/v1/";

            public const string strRequest_Enrol_Workers = "enrol-workers";
            public const string strRequest_Update_Contributions = "update-contributions";
            public const string strRequest_Setup_New_Employer = "setup-new-employer";
            public const string strRequest_Approve_Payment = "approve-payment";

            /// <summary>
            /// Each retrieval name ends in a question mark, so query parameters go straight after
            /// it without another separator.
            /// </summary>
            public const string strRetrieve_Current_Setup_Details = "retrieve-current-setup-details?";
            public const string strRetrieve_Opt_Outs = "opt-out?";
            public const string strRetrieve_Ceased_Memberships = "member-notified-stopped-contribution?";
            public const string strRetrieve_Contribution_Schedules = "retrieve-schedules?";
        #endregion Constants
    }

    /// <summary>
    /// Namespace URIs for XML elements; strBASE_URL is the common prefix of every entry except
    /// strXSI, which is the standard XML Schema instance namespace.
    /// </summary>
    public class NESTNamespaces
    {
        #region Constants
            public const string strBASE_URL = "http://www.ws.nestpensions.org.uk/ns/";
            public const string strContributionRates = "http://www.ws.nestpensions.org.uk/ns/ContributionRates";
            public const string strCommonTypes = "http://www.ws.nestpensions.org.uk/ns/CommonTypes";
            public const string strEmployer = "http://www.ws.nestpensions.org.uk/ns/Employer";
            public const string strGroup = "http://www.ws.nestpensions.org.uk/ns/Group";
            public const string strMember = "http://www.ws.nestpensions.org.uk/ns/Member";
            public const string strPerson = "http://www.ws.nestpensions.org.uk/ns/Person";
            public const string strPaymentSource = "http://www.ws.nestpensions.org.uk/ns/PaymentSource";
            public const string strAddress = "http://www.ws.nestpensions.org.uk/ns/Address";
            public const string strSchedule = "http://www.ws.nestpensions.org.uk/ns/Schedule";
            public const string strPrimaryContact = "http://www.ws.nestpensions.org.uk/ns/PrimaryContact";
            public const string strSetUpNewEmployerRequest = "http://www.ws.nestpensions.org.uk/ns/SetUpNewEmployerRequest";
            public const string strXSI = "http://www.w3.org/2001/XMLSchema-instance";
        #endregion Constants
    }
}
