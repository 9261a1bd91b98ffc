/*
 * Sent state of a row; same texts as RowSyncState.
 */
namespace GalneRen.Portal.Constants
{
     public class RowStatus
     {
          public const string strNOT_SENT = "Not Sent";
          public const string strSENT = "Sent";
     }
}
