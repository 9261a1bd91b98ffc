/*
 * Choices for when an HMRC remittance is paid: never, on upload, on the month's last day, or on
 * the following month's 6th.
 */
namespace GalneRen.Portal.Constants
{
     public class HMRCRemittancePaymentOptions
     {
          public const string strNever = "Never";
          public const string strOnUpload = "On Upload of remittance";
          public const string strOnLastDayOfMonth = "On the last day of the current month";
          public const string strOn6thOfFollowingMonth = "On the 6th day of the following month";
     }
}
