/*
 * When a P45 is released; strNone holds Never rather than None.
 */
namespace GalneRen.Portal.Constants
{
     public class P45ReleaseTiming
     {
          public const string strNone = "Never";
          public const string strOnUpload = "On Upload";
          public const string strOnLastPayDay = "On Last Pay Day";
     }
}
