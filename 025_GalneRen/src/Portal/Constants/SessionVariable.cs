/*
 * Key name for the user session value.
 */
namespace GalneRen.Portal.Constants
{
     public class SessionVariable
     {
          public const string strUSER_SESSION = "USER_SESSION";
     }
}
