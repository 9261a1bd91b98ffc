/*
 * Display text for an email's delivery state; nine members share a name with a lower-case event in
 * EmailStatusSendGridResponse, while Unsent, Accepted and Failed have no counterpart there.
 */
namespace GalneRen.Portal.Constants
{
     public class EmailStatus
     {
          public const string strUnsent = "Unsent";
          public const string strAccepted = "Accepted";
          public const string strProcessed = "Processed";
          public const string strFailed = "Failed";
          public const string strDropped = "Dropped";
          public const string strDeferred = "Deferred";
          public const string strDelievered = "Delievered";
          public const string strBounce = "Bounced";
          public const string strOpen = "Opened";
          public const string strClick = "Clicked";
          public const string strUnsubscribe = "Unsubscribed";
          public const string strSpamReport = "Marked as Spam";
     }
}
