/*
 * Text values for a session state: none, active or ended.
 */
namespace GalneRen.Portal.Constants
{
     public class SessionStatus
     {
          public const string strNone = "None";
          public const string strActive = "Active";
          public const string strEnded = "Ended";
     }
}
