/*
 * Text values for an email confirmation state: none, pending or complete.
 */
namespace GalneRen.Portal.Constants
{
     public class EmailConfirmed
     {
          public const string strNone = "None";
          public const string strPending = "Pending";
          public const string strComplete = "Complete ";
     }
}
