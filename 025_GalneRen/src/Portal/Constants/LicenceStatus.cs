/*
 * Text values for a licence state: none, active or expired.
 */
namespace GalneRen.Portal.Constants
{
     public class LicenceStatus
     {
          public const string strNone = "None";
          public const string strActive = "Active";
          public const string strExpired = "Expired";
     }
}
