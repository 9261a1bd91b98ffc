/*
 * Sync state of a row; same texts as RowStatus.
 */
namespace GalneRen.Portal.Constants
{
     public class RowSyncState
     {
          public const string strNOT_SENT = "Not Sent";
          public const string strSENT = "Sent";
     }
}
