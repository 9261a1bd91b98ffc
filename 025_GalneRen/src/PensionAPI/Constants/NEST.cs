/*
 * Request paths and XML namespace URIs for the NEST employer web service. NESTRequest holds a live
 * and a development base URI plus relative request names, and NESTNamespaces lists the namespace
 * URIs for request and response XML, including the standard XML Schema instance namespace.
 */
namespace GalneRen.PensionAPI.Constants
{
      public class NESTRequest
      {
           public const string strBase_URI = @"https://ws.nestpensions.org.uk/psp-webservices/employer/v1/"; // Note! Must have a trailing backslash
           public const string strBase_URI_DEV = @"https://netews.nestpensions.org.uk/psp-webservices/employer/v1/"; // Note! Must have a trailing backslash

          /// <summary>
          /// Relative names with no leading slash: appended to either base URI, which ends in a
          /// slash, they land under employer/v1, as in employer/v1/enrol-workers.
          /// </summary>
          public const string strRequest_Enrol_Workers = "enrol-workers";
          public const string strRequest_Update_Contributions = "update-contributions";
          public const string strRequest_Setup_New_Employer = "setup-new-employer";
          public const string strRequest_Approve_Payment = "approve-payment";
          /// <summary>
          /// The retrieve names end in ?, so query parameters can be appended directly, joined by
          /// &amp; and with no further ?.
          /// </summary>
          public const string strRetrieve_Current_Setup_Details = "retrieve-current-setup-details?";
          public const string strRetrieve_Opt_Outs = "opt-out?";
          public const string strRetrieve_Ceased_Memberships = "member-notified-stopped-contribution?";
          public const string strRetrieve_Contribution_Schedules = "retrieve-schedules?";
      }

      public class NESTNamespaces
      {
          /// <summary>
          /// Every namespace below except strXSI starts with this text, but each is a full literal,
          /// so changing strBASE_URL alone changes none of them.
          /// </summary>
          public const string strBASE_URL = @"http://www.ws.nestpensions.org.uk/ns/";
          public const string strContributionRates = @"http://www.ws.nestpensions.org.uk/ns/ContributionRates";
          public const string strCommonTypes = @"http://www.ws.nestpensions.org.uk/ns/CommonTypes";
          public const string strEmployer = @"http://www.ws.nestpensions.org.uk/ns/Employer";
          public const string strGroup = @"http://www.ws.nestpensions.org.uk/ns/Group";
          public const string strMember = @"http://www.ws.nestpensions.org.uk/ns/Member";
          public const string strPerson = @"http://www.ws.nestpensions.org.uk/ns/Person";
          public const string strPaymentSource = @"http://www.ws.nestpensions.org.uk/ns/PaymentSource";
          public const string strAddress = @"http://www.ws.nestpensions.org.uk/ns/Address";
          public const string strSchedule = @"http://www.ws.nestpensions.org.uk/ns/Schedule";
          public const string strPrimaryContact = @"http://www.ws.nestpensions.org.uk/ns/PrimaryContact";
          public const string strSetUpNewEmployerRequest = @"http://www.ws.nestpensions.org.uk/ns/SetUpNewEmployerRequest";
          public const string strXSI = @"http://www.w3.org/2001/XMLSchema-instance";
    }
}
