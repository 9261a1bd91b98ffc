/*
 * Text values for a connection state: none, not connected or connected.
 */
namespace GalneRen.Portal.Constants
{
     public class ConnectionStatus
     {
          public const string strNone = "None";
          public const string strNotConnected = "Not Connected";
          public const string strConnected = "Connected";
     }
}
