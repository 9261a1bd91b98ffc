/*
 * Lower-case event names; each member has a same-named member in EmailStatus holding its display
 * text, so strSpamReport maps spamreport to Marked as Spam.
 */
namespace GalneRen.Portal.Constants
{
     public class EmailStatusSendGridResponse
     {
          public const string strProcessed = "processed";
          public const string strDropped = "dropped";
          public const string strDelievered = "delievered";
          public const string strDeferred = "deferred";
          public const string strBounce = "bounce";
          public const string strOpen = "open";
          public const string strClick = "click";
          public const string strSpamReport = "spamreport";
          public const string strUnsubscribe = "unsubscribe";
     }
}
